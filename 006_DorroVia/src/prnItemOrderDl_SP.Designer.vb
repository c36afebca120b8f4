Partial Class prnItemOrderDl_SP
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.ckPrice = New System.Windows.Forms.CheckBox()
        Me.ComboOrder = New System.Windows.Forms.ComboBox()
        Me.lkSort = New System.Windows.Forms.LinkLabel()
        Me.ckCosts = New System.Windows.Forms.CheckBox()
        Me.CkGp = New System.Windows.Forms.CheckBox()
        Me.ckTip = New System.Windows.Forms.CheckBox()
        Me.ckBuy = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboQty = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ComboDate = New System.Windows.Forms.ComboBox()
        Me.LabC63 = New System.Windows.Forms.Label()
        Me.ComboC63 = New System.Windows.Forms.ComboBox()
        Me.ckPuC55 = New System.Windows.Forms.CheckBox()
        Me.TxtItem = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TL = New System.Windows.Forms.Label()
        Me.LabC = New System.Windows.Forms.Label()
        Me.TxtC = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboEmp = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboC44 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboC45 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtDay2 = New System.Windows.Forms.TextBox()
        Me.TxtDay1 = New System.Windows.Forms.TextBox()
        Me.ComboStore = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.ckstand = New System.Windows.Forms.CheckBox()
        Me.CkItemcode = New System.Windows.Forms.CheckBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Ckpro = New System.Windows.Forms.CheckBox()
        Me.ComboType = New System.Windows.Forms.ComboBox()
        Me.LabType = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        'LinkLabel3
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel3.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel3.Location = New System.Drawing.Point(58, 192)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(76, 23)
        Me.LinkLabel3.TabIndex = 944
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "自訂匯出"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LinkLabel3.Visible = False
        'ckPrice
        Me.ckPrice.BackColor = System.Drawing.Color.Transparent
        Me.ckPrice.ForeColor = System.Drawing.Color.Black
        Me.ckPrice.Location = New System.Drawing.Point(178, 113)
        Me.ckPrice.Name = "ckPrice"
        Me.ckPrice.Size = New System.Drawing.Size(157, 20)
        Me.ckPrice.TabIndex = 943
        Me.ckPrice.Text = "單價,折扣,金額"
        Me.ckPrice.UseVisualStyleBackColor = False
        'ComboOrder
        Me.ComboOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboOrder.FormattingEnabled = True
        Me.ComboOrder.Location = New System.Drawing.Point(124, 7)
        Me.ComboOrder.Name = "ComboOrder"
        Me.ComboOrder.Size = New System.Drawing.Size(158, 24)
        Me.ComboOrder.TabIndex = 942
        Me.ComboOrder.TabStop = False
        'lkSort
        Me.lkSort.BackColor = System.Drawing.Color.Transparent
        Me.lkSort.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lkSort.Location = New System.Drawing.Point(47, 7)
        Me.lkSort.Name = "lkSort"
        Me.lkSort.Size = New System.Drawing.Size(76, 24)
        Me.lkSort.TabIndex = 941
        Me.lkSort.TabStop = True
        Me.lkSort.Text = "排序A~Z"
        Me.lkSort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'ckCosts
        Me.ckCosts.BackColor = System.Drawing.Color.Transparent
        Me.ckCosts.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.ckCosts.ForeColor = System.Drawing.Color.Black
        Me.ckCosts.Location = New System.Drawing.Point(45, 113)
        Me.ckCosts.Name = "ckCosts"
        Me.ckCosts.Size = New System.Drawing.Size(123, 22)
        Me.ckCosts.TabIndex = 940
        Me.ckCosts.Text = "成本"
        Me.ckCosts.UseVisualStyleBackColor = False
        'CkGp
        Me.CkGp.BackColor = System.Drawing.Color.Transparent
        Me.CkGp.ForeColor = System.Drawing.Color.Black
        Me.CkGp.Location = New System.Drawing.Point(178, 67)
        Me.CkGp.Name = "CkGp"
        Me.CkGp.Size = New System.Drawing.Size(163, 20)
        Me.CkGp.TabIndex = 939
        Me.CkGp.Text = "組合商品明細"
        Me.CkGp.UseVisualStyleBackColor = False
        Me.CkGp.Visible = False
        'ckTip
        Me.ckTip.BackColor = System.Drawing.Color.Transparent
        Me.ckTip.ForeColor = System.Drawing.Color.Black
        Me.ckTip.Location = New System.Drawing.Point(178, 89)
        Me.ckTip.Name = "ckTip"
        Me.ckTip.Size = New System.Drawing.Size(157, 20)
        Me.ckTip.TabIndex = 938
        Me.ckTip.Text = "商品備註"
        Me.ckTip.UseVisualStyleBackColor = False
        'ckBuy
        Me.ckBuy.BackColor = System.Drawing.Color.Transparent
        Me.ckBuy.ForeColor = System.Drawing.Color.Black
        Me.ckBuy.Location = New System.Drawing.Point(45, 67)
        Me.ckBuy.Name = "ckBuy"
        Me.ckBuy.Size = New System.Drawing.Size(123, 20)
        Me.ckBuy.TabIndex = 937
        Me.ckBuy.Text = "採購未到"
        Me.ckBuy.UseVisualStyleBackColor = False
        'Label3
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(405, 188)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 24)
        Me.Label3.TabIndex = 936
        Me.Label3.Text = "缺貨狀況"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'ComboQty
        Me.ComboQty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboQty.FormattingEnabled = True
        Me.ComboQty.Location = New System.Drawing.Point(492, 190)
        Me.ComboQty.Name = "ComboQty"
        Me.ComboQty.Size = New System.Drawing.Size(158, 24)
        Me.ComboQty.TabIndex = 935
        'Button2
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(237, 187)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(87, 32)
        Me.Button2.TabIndex = 934
        Me.Button2.Text = "關閉"
        Me.Button2.UseVisualStyleBackColor = False
        'Button1
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(144, 187)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(87, 32)
        Me.Button1.TabIndex = 933
        Me.Button1.Text = "列印"
        Me.Button1.UseVisualStyleBackColor = False
        'ComboDate
        Me.ComboDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDate.FormattingEnabled = True
        Me.ComboDate.Location = New System.Drawing.Point(384, 68)
        Me.ComboDate.Name = "ComboDate"
        Me.ComboDate.Size = New System.Drawing.Size(102, 24)
        Me.ComboDate.TabIndex = 932
        'LabC63
        Me.LabC63.BackColor = System.Drawing.Color.Transparent
        Me.LabC63.ForeColor = System.Drawing.Color.Black
        Me.LabC63.Location = New System.Drawing.Point(405, 36)
        Me.LabC63.Name = "LabC63"
        Me.LabC63.Size = New System.Drawing.Size(76, 24)
        Me.LabC63.TabIndex = 931
        Me.LabC63.Text = "據點"
        Me.LabC63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'ComboC63
        Me.ComboC63.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC63.FormattingEnabled = True
        Me.ComboC63.Location = New System.Drawing.Point(492, 36)
        Me.ComboC63.Name = "ComboC63"
        Me.ComboC63.Size = New System.Drawing.Size(158, 24)
        Me.ComboC63.TabIndex = 930
        'ckPuC55
        Me.ckPuC55.BackColor = System.Drawing.Color.Transparent
        Me.ckPuC55.ForeColor = System.Drawing.Color.Black
        Me.ckPuC55.Location = New System.Drawing.Point(45, 90)
        Me.ckPuC55.Name = "ckPuC55"
        Me.ckPuC55.Size = New System.Drawing.Size(123, 20)
        Me.ckPuC55.TabIndex = 929
        Me.ckPuC55.Text = "商品圖"
        Me.ckPuC55.UseVisualStyleBackColor = False
        'TxtItem
        Me.TxtItem.Location = New System.Drawing.Point(492, 305)
        Me.TxtItem.Name = "TxtItem"
        Me.TxtItem.Size = New System.Drawing.Size(158, 22)
        Me.TxtItem.TabIndex = 928
        'Label8
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(405, 305)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 24)
        Me.Label8.TabIndex = 926
        Me.Label8.Text = "商品"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TL
        Me.TL.BackColor = System.Drawing.Color.Transparent
        Me.TL.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TL.ForeColor = System.Drawing.Color.Black
        Me.TL.Location = New System.Drawing.Point(492, 331)
        Me.TL.Name = "TL"
        Me.TL.Size = New System.Drawing.Size(220, 27)
        Me.TL.TabIndex = 927
        Me.TL.Text = "商品代號"
        Me.TL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'LabC
        Me.LabC.BackColor = System.Drawing.Color.Transparent
        Me.LabC.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC.ForeColor = System.Drawing.Color.Black
        Me.LabC.Location = New System.Drawing.Point(492, 276)
        Me.LabC.Name = "LabC"
        Me.LabC.Size = New System.Drawing.Size(226, 24)
        Me.LabC.TabIndex = 924
        Me.LabC.Text = "顧客名稱"
        Me.LabC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TxtC
        Me.TxtC.Location = New System.Drawing.Point(492, 250)
        Me.TxtC.Name = "TxtC"
        Me.TxtC.Size = New System.Drawing.Size(158, 22)
        Me.TxtC.TabIndex = 925
        'Label6
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(405, 247)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 24)
        Me.Label6.TabIndex = 923
        Me.Label6.Text = "顧客"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label7
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(405, 160)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 24)
        Me.Label7.TabIndex = 922
        Me.Label7.Text = "服務員"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'ComboEmp
        Me.ComboEmp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboEmp.FormattingEnabled = True
        Me.ComboEmp.Location = New System.Drawing.Point(492, 160)
        Me.ComboEmp.Name = "ComboEmp"
        Me.ComboEmp.Size = New System.Drawing.Size(158, 24)
        Me.ComboEmp.TabIndex = 921
        'Label5
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(405, 129)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 24)
        Me.Label5.TabIndex = 920
        Me.Label5.Text = "印單"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'ComboC44
        Me.ComboC44.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC44.FormattingEnabled = True
        Me.ComboC44.Location = New System.Drawing.Point(492, 129)
        Me.ComboC44.Name = "ComboC44"
        Me.ComboC44.Size = New System.Drawing.Size(158, 24)
        Me.ComboC44.TabIndex = 919
        'Label4
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(405, 97)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 24)
        Me.Label4.TabIndex = 918
        Me.Label4.Text = "訂單狀態"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'ComboC45
        Me.ComboC45.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC45.FormattingEnabled = True
        Me.ComboC45.Location = New System.Drawing.Point(492, 99)
        Me.ComboC45.Name = "ComboC45"
        Me.ComboC45.Size = New System.Drawing.Size(158, 24)
        Me.ComboC45.TabIndex = 917
        'Label2
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(588, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 24)
        Me.Label2.TabIndex = 915
        Me.Label2.Text = "~"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TxtDay2
        Me.TxtDay2.Location = New System.Drawing.Point(615, 68)
        Me.TxtDay2.Name = "TxtDay2"
        Me.TxtDay2.Size = New System.Drawing.Size(90, 22)
        Me.TxtDay2.TabIndex = 916
        'TxtDay1
        Me.TxtDay1.Location = New System.Drawing.Point(492, 67)
        Me.TxtDay1.Name = "TxtDay1"
        Me.TxtDay1.Size = New System.Drawing.Size(90, 22)
        Me.TxtDay1.TabIndex = 914
        'ComboStore
        Me.ComboStore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboStore.FormattingEnabled = True
        Me.ComboStore.Location = New System.Drawing.Point(507, 382)
        Me.ComboStore.Name = "ComboStore"
        Me.ComboStore.Size = New System.Drawing.Size(180, 24)
        Me.ComboStore.TabIndex = 911
        'Label1
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(421, 373)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 24)
        Me.Label1.TabIndex = 910
        Me.Label1.Text = "店點代號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'ProgressBar1
        Me.ProgressBar1.Location = New System.Drawing.Point(8, 187)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(316, 32)
        Me.ProgressBar1.TabIndex = 912
        Me.ProgressBar1.Visible = False
        'LinkLabel1
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel1.Location = New System.Drawing.Point(656, 102)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(65, 22)
        Me.LinkLabel1.TabIndex = 913
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "說明?"
        Me.LinkLabel1.Visible = False
        'ckstand
        Me.ckstand.BackColor = System.Drawing.Color.Transparent
        Me.ckstand.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.ckstand.ForeColor = System.Drawing.Color.Black
        Me.ckstand.Location = New System.Drawing.Point(45, 139)
        Me.ckstand.Name = "ckstand"
        Me.ckstand.Size = New System.Drawing.Size(123, 22)
        Me.ckstand.TabIndex = 945
        Me.ckstand.Text = "架位"
        Me.ckstand.UseVisualStyleBackColor = False
        'CkItemcode
        Me.CkItemcode.BackColor = System.Drawing.Color.Transparent
        Me.CkItemcode.Checked = True
        Me.CkItemcode.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CkItemcode.ForeColor = System.Drawing.Color.Black
        Me.CkItemcode.Location = New System.Drawing.Point(178, 139)
        Me.CkItemcode.Name = "CkItemcode"
        Me.CkItemcode.Size = New System.Drawing.Size(157, 20)
        Me.CkItemcode.TabIndex = 946
        Me.CkItemcode.Text = "商品代碼"
        Me.CkItemcode.UseVisualStyleBackColor = False
        'LinkLabel2
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel2.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel2.Location = New System.Drawing.Point(6, 192)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(44, 23)
        Me.LinkLabel2.TabIndex = 947
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "標籤"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Ckpro
        Me.Ckpro.BackColor = System.Drawing.Color.Transparent
        Me.Ckpro.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Ckpro.ForeColor = System.Drawing.Color.Black
        Me.Ckpro.Location = New System.Drawing.Point(45, 164)
        Me.Ckpro.Name = "Ckpro"
        Me.Ckpro.Size = New System.Drawing.Size(123, 22)
        Me.Ckpro.TabIndex = 948
        Me.Ckpro.Text = "僅加工品"
        Me.Ckpro.UseVisualStyleBackColor = False
        Me.Ckpro.Visible = False
        'ComboType
        Me.ComboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboType.FormattingEnabled = True
        Me.ComboType.Location = New System.Drawing.Point(124, 37)
        Me.ComboType.Name = "ComboType"
        Me.ComboType.Size = New System.Drawing.Size(158, 24)
        Me.ComboType.TabIndex = 949
        Me.ComboType.TabStop = False
        'LabType
        Me.LabType.BackColor = System.Drawing.Color.Transparent
        Me.LabType.ForeColor = System.Drawing.Color.Black
        Me.LabType.Location = New System.Drawing.Point(47, 36)
        Me.LabType.Name = "LabType"
        Me.LabType.Size = New System.Drawing.Size(76, 24)
        Me.LabType.TabIndex = 950
        Me.LabType.Text = "加工品"
        Me.LabType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'prnItemOrderDl_SP
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry1
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(342, 232)
        Me.Controls.Add(Me.LabType)
        Me.Controls.Add(Me.ComboType)
        Me.Controls.Add(Me.Ckpro)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.CkItemcode)
        Me.Controls.Add(Me.ckstand)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.ckPrice)
        Me.Controls.Add(Me.ComboOrder)
        Me.Controls.Add(Me.lkSort)
        Me.Controls.Add(Me.ckCosts)
        Me.Controls.Add(Me.CkGp)
        Me.Controls.Add(Me.ckTip)
        Me.Controls.Add(Me.ckBuy)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboQty)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ComboDate)
        Me.Controls.Add(Me.LabC63)
        Me.Controls.Add(Me.ComboC63)
        Me.Controls.Add(Me.ckPuC55)
        Me.Controls.Add(Me.TxtItem)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TL)
        Me.Controls.Add(Me.LabC)
        Me.Controls.Add(Me.TxtC)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ComboEmp)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboC44)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboC45)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtDay2)
        Me.Controls.Add(Me.TxtDay1)
        Me.Controls.Add(Me.ComboStore)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "prnItemOrderDl_SP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "檢貨列印"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents ckPrice As System.Windows.Forms.CheckBox
    Friend WithEvents ComboOrder As System.Windows.Forms.ComboBox
    Friend WithEvents lkSort As System.Windows.Forms.LinkLabel
    Friend WithEvents ckCosts As System.Windows.Forms.CheckBox
    Friend WithEvents CkGp As System.Windows.Forms.CheckBox
    Friend WithEvents ckTip As System.Windows.Forms.CheckBox
    Friend WithEvents ckBuy As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboQty As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
