Partial Class prnInvtry
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CheckLine = New System.Windows.Forms.CheckBox()
        Me.ComboStore = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboType = New System.Windows.Forms.ComboBox()
        Me.txtKW = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabWarehouse = New System.Windows.Forms.Label()
        Me.ComboWarehouse = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboC27 = New System.Windows.Forms.ComboBox()
        Me.lkSort = New System.Windows.Forms.LinkLabel()
        Me.ComboSort = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboA03 = New System.Windows.Forms.ComboBox()
        Me.ckCosts = New System.Windows.Forms.CheckBox()
        Me.LinkLabType = New System.Windows.Forms.LinkLabel()
        Me.TxtType = New System.Windows.Forms.TextBox()
        Me.cmdWHAll = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtItem = New System.Windows.Forms.TextBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.TxtItem2 = New System.Windows.Forms.TextBox()
        Me.ckOrder = New System.Windows.Forms.CheckBox()
        Me.ckItemPS = New System.Windows.Forms.CheckBox()
        Me.ckItemPS1 = New System.Windows.Forms.CheckBox()
        Me.ckImage = New System.Windows.Forms.CheckBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.CkPage = New System.Windows.Forms.CheckBox()
        Me.ckBarCode = New System.Windows.Forms.CheckBox()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.btnBC = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.panB = New System.Windows.Forms.Panel()
        Me.ckSItemTand = New System.Windows.Forms.CheckBox()
        Me.panB.SuspendLayout()
        Me.SuspendLayout()
        '
        'CheckLine
        '
        Me.CheckLine.BackColor = System.Drawing.Color.Transparent
        Me.CheckLine.Checked = True
        Me.CheckLine.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckLine.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckLine.Location = New System.Drawing.Point(163, 314)
        Me.CheckLine.Name = "CheckLine"
        Me.CheckLine.Size = New System.Drawing.Size(174, 22)
        Me.CheckLine.TabIndex = 248
        Me.CheckLine.Text = "分頁異常請打勾"
        Me.CheckLine.UseVisualStyleBackColor = False
        Me.CheckLine.Visible = False
        '
        'ComboStore
        '
        Me.ComboStore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboStore.FormattingEnabled = True
        Me.ComboStore.Location = New System.Drawing.Point(114, 450)
        Me.ComboStore.Name = "ComboStore"
        Me.ComboStore.Size = New System.Drawing.Size(180, 24)
        Me.ComboStore.TabIndex = 243
        Me.ComboStore.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(28, 450)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 24)
        Me.Label1.TabIndex = 242
        Me.Label1.Text = "店點代號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(33, 315)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(261, 32)
        Me.ProgressBar1.TabIndex = 246
        Me.ProgressBar1.Visible = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(nMaxLine, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 24)
        Me.Label4.TabIndex = 352
        Me.Label4.Text = "商品分類"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboType
        '
        Me.ComboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboType.FormattingEnabled = True
        Me.ComboType.Location = New System.Drawing.Point(123, 45)
        Me.ComboType.Name = "ComboType"
        Me.ComboType.Size = New System.Drawing.Size(171, 24)
        Me.ComboType.TabIndex = 351
        '
        'txtKW
        '
        Me.txtKW.Location = New System.Drawing.Point(123, 115)
        Me.txtKW.Name = "txtKW"
        Me.txtKW.Size = New System.Drawing.Size(171, 22)
        Me.txtKW.TabIndex = 355
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(49, 114)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 24)
        Me.Label2.TabIndex = 353
        Me.Label2.Text = "關鍵字"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(66, 145)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(245, 24)
        Me.Label3.TabIndex = 354
        Me.Label3.Text = "(商品代碼、商品名稱、商品條碼)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabWarehouse
        '
        Me.LabWarehouse.BackColor = System.Drawing.Color.Transparent
        Me.LabWarehouse.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabWarehouse.ForeColor = System.Drawing.Color.Black
        Me.LabWarehouse.Location = New System.Drawing.Point(nMaxLine, 12)
        Me.LabWarehouse.Name = "LabWarehouse"
        Me.LabWarehouse.Size = New System.Drawing.Size(80, 24)
        Me.LabWarehouse.TabIndex = 357
        Me.LabWarehouse.Text = "據點"
        Me.LabWarehouse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboWarehouse
        '
        Me.ComboWarehouse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboWarehouse.FormattingEnabled = True
        Me.ComboWarehouse.Location = New System.Drawing.Point(123, 12)
        Me.ComboWarehouse.Name = "ComboWarehouse"
        Me.ComboWarehouse.Size = New System.Drawing.Size(171, 24)
        Me.ComboWarehouse.TabIndex = 356
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(15, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 24)
        Me.Label5.TabIndex = 624
        Me.Label5.Text = "商品狀態"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC27
        '
        Me.ComboC27.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC27.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC27.FormattingEnabled = True
        Me.ComboC27.Location = New System.Drawing.Point(123, 78)
        Me.ComboC27.Name = "ComboC27"
        Me.ComboC27.Size = New System.Drawing.Size(97, 26)
        Me.ComboC27.TabIndex = 623
        '
        'lkSort
        '
        Me.lkSort.BackColor = System.Drawing.Color.Transparent
        Me.lkSort.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lkSort.Location = New System.Drawing.Point(12, 204)
        Me.lkSort.Name = "lkSort"
        Me.lkSort.Size = New System.Drawing.Size(99, 25)
        Me.lkSort.TabIndex = 626
        Me.lkSort.TabStop = True
        Me.lkSort.Text = "排序方式A~Z"
        Me.lkSort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboSort
        '
        Me.ComboSort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSort.FormattingEnabled = True
        Me.ComboSort.Location = New System.Drawing.Point(123, 207)
        Me.ComboSort.Name = "ComboSort"
        Me.ComboSort.Size = New System.Drawing.Size(99, 24)
        Me.ComboSort.TabIndex = 625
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
        Me.Button2.Location = New System.Drawing.Point(206, 313)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(87, 32)
        Me.Button2.TabIndex = 628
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
        Me.Button1.Location = New System.Drawing.Point(109, 314)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(87, 32)
        Me.Button1.TabIndex = 627
        Me.Button1.Text = "列印"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(15, 249)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 24)
        Me.Label6.TabIndex = 630
        Me.Label6.Text = "庫存狀態"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboA03
        '
        Me.ComboA03.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboA03.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboA03.FormattingEnabled = True
        Me.ComboA03.Location = New System.Drawing.Point(123, 246)
        Me.ComboA03.Name = "ComboA03"
        Me.ComboA03.Size = New System.Drawing.Size(136, 26)
        Me.ComboA03.TabIndex = 629
        '
        'ckCosts
        '
        Me.ckCosts.BackColor = System.Drawing.Color.Transparent
        Me.ckCosts.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckCosts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckCosts.Location = New System.Drawing.Point(12, 110)
        Me.ckCosts.Name = "ckCosts"
        Me.ckCosts.Size = New System.Drawing.Size(149, nMaxLine)
        Me.ckCosts.TabIndex = 631
        Me.ckCosts.Text = "列印成本相關"
        Me.ckCosts.UseVisualStyleBackColor = False
        '
        'LinkLabType
        '
        Me.LinkLabType.AutoSize = True
        Me.LinkLabType.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabType.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabType.Location = New System.Drawing.Point(297, 50)
        Me.LinkLabType.Name = "LinkLabType"
        Me.LinkLabType.Size = New System.Drawing.Size(40, 16)
        Me.LinkLabType.TabIndex = 633
        Me.LinkLabType.TabStop = True
        Me.LinkLabType.Text = "多選"
        Me.LinkLabType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtType
        '
        Me.TxtType.Location = New System.Drawing.Point(315, 25)
        Me.TxtType.Name = "TxtType"
        Me.TxtType.Size = New System.Drawing.Size(22, 22)
        Me.TxtType.TabIndex = 632
        '
        'cmdWHAll
        '
        Me.cmdWHAll.BackColor = System.Drawing.Color.Transparent
        Me.cmdWHAll.BackgroundImage = My.Resources.Resources.black_icon2
        Me.cmdWHAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdWHAll.FlatAppearance.BorderSize = 0
        Me.cmdWHAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdWHAll.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdWHAll.ForeColor = System.Drawing.Color.Black
        Me.cmdWHAll.Location = New System.Drawing.Point(12, 314)
        Me.cmdWHAll.Name = "cmdWHAll"
        Me.cmdWHAll.Size = New System.Drawing.Size(87, 32)
        Me.cmdWHAll.TabIndex = 634
        Me.cmdWHAll.Text = "列印P2"
        Me.cmdWHAll.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(32, 169)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 24)
        Me.Label7.TabIndex = 635
        Me.Label7.Text = "商品"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtItem
        '
        Me.TxtItem.Location = New System.Drawing.Point(123, 172)
        Me.TxtItem.Name = "TxtItem"
        Me.TxtItem.Size = New System.Drawing.Size(128, 22)
        Me.TxtItem.TabIndex = 636
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel2.Location = New System.Drawing.Point(257, 175)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(40, 16)
        Me.LinkLabel2.TabIndex = 637
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "多選"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtItem2
        '
        Me.TxtItem2.Location = New System.Drawing.Point(310, 169)
        Me.TxtItem2.Name = "TxtItem2"
        Me.TxtItem2.Size = New System.Drawing.Size(22, 22)
        Me.TxtItem2.TabIndex = 638
        '
        'ckOrder
        '
        Me.ckOrder.BackColor = System.Drawing.Color.Transparent
        Me.ckOrder.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckOrder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckOrder.Location = New System.Drawing.Point(12, 136)
        Me.ckOrder.Name = "ckOrder"
        Me.ckOrder.Size = New System.Drawing.Size(188, nMaxLine)
        Me.ckOrder.TabIndex = 639
        Me.ckOrder.Text = "列印訂單、採購相關"
        Me.ckOrder.UseVisualStyleBackColor = False
        '
        'ckItemPS
        '
        Me.ckItemPS.BackColor = System.Drawing.Color.Transparent
        Me.ckItemPS.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckItemPS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckItemPS.Location = New System.Drawing.Point(12, 161)
        Me.ckItemPS.Name = "ckItemPS"
        Me.ckItemPS.Size = New System.Drawing.Size(99, nMaxLine)
        Me.ckItemPS.TabIndex = 640
        Me.ckItemPS.Text = "備註"
        Me.ckItemPS.UseVisualStyleBackColor = False
        '
        'ckItemPS1
        '
        Me.ckItemPS1.BackColor = System.Drawing.Color.Transparent
        Me.ckItemPS1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckItemPS1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckItemPS1.Location = New System.Drawing.Point(117, 162)
        Me.ckItemPS1.Name = "ckItemPS1"
        Me.ckItemPS1.Size = New System.Drawing.Size(75, nMaxLine)
        Me.ckItemPS1.TabIndex = 641
        Me.ckItemPS1.Text = "備註2"
        Me.ckItemPS1.UseVisualStyleBackColor = False
        '
        'ckImage
        '
        Me.ckImage.BackColor = System.Drawing.Color.Transparent
        Me.ckImage.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckImage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckImage.Location = New System.Drawing.Point(12, 83)
        Me.ckImage.Name = "ckImage"
        Me.ckImage.Size = New System.Drawing.Size(149, nMaxLine)
        Me.ckImage.TabIndex = 642
        Me.ckImage.Text = "列印商品圖"
        Me.ckImage.UseVisualStyleBackColor = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel1.Location = New System.Drawing.Point(223, 284)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(59, 26)
        Me.LinkLabel1.TabIndex = 339
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "說明?"
        '
        'CkPage
        '
        Me.CkPage.BackColor = System.Drawing.Color.Transparent
        Me.CkPage.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkPage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CkPage.Location = New System.Drawing.Point(12, 59)
        Me.CkPage.Name = "CkPage"
        Me.CkPage.Size = New System.Drawing.Size(99, nMaxLine)
        Me.CkPage.TabIndex = 643
        Me.CkPage.Text = "分頁列印"
        Me.CkPage.UseVisualStyleBackColor = False
        '
        'ckBarCode
        '
        Me.ckBarCode.BackColor = System.Drawing.Color.Transparent
        Me.ckBarCode.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckBarCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckBarCode.Location = New System.Drawing.Point(12, 34)
        Me.ckBarCode.Name = "ckBarCode"
        Me.ckBarCode.Size = New System.Drawing.Size(99, nMaxLine)
        Me.ckBarCode.TabIndex = 644
        Me.ckBarCode.Text = "列印條碼"
        Me.ckBarCode.UseVisualStyleBackColor = False
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel3.Location = New System.Drawing.Point(124, 284)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(72, 16)
        Me.LinkLabel3.TabIndex = 645
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "列印習慣"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.btnBC.Location = New System.Drawing.Point(177, -1)
        Me.btnBC.Name = "btnBC"
        Me.btnBC.Size = New System.Drawing.Size(nMaxLine, 36)
        Me.btnBC.TabIndex = 354
        Me.btnBC.Text = "X"
        Me.btnBC.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(9, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(156, 24)
        Me.Label9.TabIndex = 355
        Me.Label9.Text = "勾選欄位"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panB
        '
        Me.panB.BackgroundImage = My.Resources.Resources.bg1
        Me.panB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panB.Controls.Add(Me.ckSItemTand)
        Me.panB.Controls.Add(Me.ckItemPS1)
        Me.panB.Controls.Add(Me.Label9)
        Me.panB.Controls.Add(Me.btnBC)
        Me.panB.Controls.Add(Me.ckItemPS)
        Me.panB.Controls.Add(Me.ckBarCode)
        Me.panB.Controls.Add(Me.ckImage)
        Me.panB.Controls.Add(Me.ckOrder)
        Me.panB.Controls.Add(Me.CkPage)
        Me.panB.Controls.Add(Me.ckCosts)
        Me.panB.Location = New System.Drawing.Point(122, 53)
        Me.panB.Name = "panB"
        Me.panB.Size = New System.Drawing.Size(211, 228)
        Me.panB.TabIndex = 646
        Me.panB.Visible = False
        '
        'ckSItemTand
        '
        Me.ckSItemTand.BackColor = System.Drawing.Color.Transparent
        Me.ckSItemTand.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckSItemTand.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckSItemTand.Location = New System.Drawing.Point(12, 187)
        Me.ckSItemTand.Name = "ckSItemTand"
        Me.ckSItemTand.Size = New System.Drawing.Size(128, nMaxLine)
        Me.ckSItemTand.TabIndex = 645
        Me.ckSItemTand.Text = "架位"
        Me.ckSItemTand.UseVisualStyleBackColor = False
        '
        'prnInvtry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(344, 364)
        Me.Controls.Add(Me.panB)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.TxtItem2)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.TxtItem)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmdWHAll)
        Me.Controls.Add(Me.LinkLabType)
        Me.Controls.Add(Me.TxtType)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ComboA03)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lkSort)
        Me.Controls.Add(Me.ComboSort)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboC27)
        Me.Controls.Add(Me.LabWarehouse)
        Me.Controls.Add(Me.ComboWarehouse)
        Me.Controls.Add(Me.txtKW)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboType)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.CheckLine)
        Me.Controls.Add(Me.ComboStore)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "prnInvtry"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "現有庫存表"
        Me.panB.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckLine As System.Windows.Forms.CheckBox
    Friend WithEvents ComboStore As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboType As System.Windows.Forms.ComboBox
    Friend WithEvents txtKW As System.Windows.Forms.TextBox

End Class
