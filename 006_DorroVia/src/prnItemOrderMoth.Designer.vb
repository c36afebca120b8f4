<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class prnItemOrderMoth
    Inherits System.Windows.Forms.Form

    Dim cPrnNum As String
    Dim nMaxLine As Integer = 42    '每行可顯示的正常字數
    Dim showmsg1 As Boolean = False '秀警告的flag
    Dim myWhID As String = ""
    Dim myfrmName As String = ""
    Dim myBgDate As String = ""
    Dim myEdDate As String = ""
    Dim myItemCode As String = ""
    Dim myItemName As String = ""
    Dim myfrmType As String = "A"
    Dim my訂單 As String = "訂單"

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ComboStore = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtDay2 = New System.Windows.Forms.TextBox()
        Me.TxtDay1 = New System.Windows.Forms.TextBox()
        Me.LabC45 = New System.Windows.Forms.Label()
        Me.ComboC45 = New System.Windows.Forms.ComboBox()
        Me.LabC44 = New System.Windows.Forms.Label()
        Me.ComboC44 = New System.Windows.Forms.ComboBox()
        Me.TxtItem = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TL = New System.Windows.Forms.Label()
        Me.LabC = New System.Windows.Forms.Label()
        Me.TxtC = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboEmp = New System.Windows.Forms.ComboBox()
        Me.ckPuC55 = New System.Windows.Forms.CheckBox()
        Me.LabC63 = New System.Windows.Forms.Label()
        Me.ComboC63 = New System.Windows.Forms.ComboBox()
        Me.ComboDate = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboQty = New System.Windows.Forms.ComboBox()
        Me.ckBuy = New System.Windows.Forms.CheckBox()
        Me.ckTip = New System.Windows.Forms.CheckBox()
        Me.CkGp = New System.Windows.Forms.CheckBox()
        Me.ckCosts = New System.Windows.Forms.CheckBox()
        Me.lkSort = New System.Windows.Forms.LinkLabel()
        Me.ComboOrder = New System.Windows.Forms.ComboBox()
        Me.ckPrice = New System.Windows.Forms.CheckBox()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.ckstand = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'ComboStore
        '
        Me.ComboStore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboStore.FormattingEnabled = true
        Me.ComboStore.Location = New System.Drawing.Point(76, 478)
        Me.ComboStore.Name = "ComboStore"
        Me.ComboStore.Size = New System.Drawing.Size(180, 24)
        Me.ComboStore.TabIndex = 231
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(-10, 469)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 24)
        Me.Label1.TabIndex = 230
        Me.Label1.Text = "店點代號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(39, 435)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(316, 32)
        Me.ProgressBar1.TabIndex = 234
        Me.ProgressBar1.Visible = false
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel1.Location = New System.Drawing.Point(307, 78)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(65, 22)
        Me.LinkLabel1.TabIndex = 340
        Me.LinkLabel1.TabStop = true
        Me.LinkLabel1.Text = "說明?"
        Me.LinkLabel1.Visible = false
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(239, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 24)
        Me.Label2.TabIndex = 343
        Me.Label2.Text = "~"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDay2
        '
        Me.TxtDay2.Location = New System.Drawing.Point(266, 44)
        Me.TxtDay2.Name = "TxtDay2"
        Me.TxtDay2.Size = New System.Drawing.Size(90, 22)
        Me.TxtDay2.TabIndex = 344
        '
        'TxtDay1
        '
        Me.TxtDay1.Location = New System.Drawing.Point(143, 43)
        Me.TxtDay1.Name = "TxtDay1"
        Me.TxtDay1.Size = New System.Drawing.Size(90, 22)
        Me.TxtDay1.TabIndex = 342
        '
        'LabC45
        '
        Me.LabC45.BackColor = System.Drawing.Color.Transparent
        Me.LabC45.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC45.ForeColor = System.Drawing.Color.Black
        Me.LabC45.Location = New System.Drawing.Point(56, 73)
        Me.LabC45.Name = "LabC45"
        Me.LabC45.Size = New System.Drawing.Size(76, 24)
        Me.LabC45.TabIndex = 350
        Me.LabC45.Text = "訂單狀態"
        Me.LabC45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC45
        '
        Me.ComboC45.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC45.FormattingEnabled = true
        Me.ComboC45.Location = New System.Drawing.Point(143, 75)
        Me.ComboC45.Name = "ComboC45"
        Me.ComboC45.Size = New System.Drawing.Size(158, 24)
        Me.ComboC45.TabIndex = 349
        '
        'LabC44
        '
        Me.LabC44.BackColor = System.Drawing.Color.Transparent
        Me.LabC44.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC44.ForeColor = System.Drawing.Color.Black
        Me.LabC44.Location = New System.Drawing.Point(56, 105)
        Me.LabC44.Name = "LabC44"
        Me.LabC44.Size = New System.Drawing.Size(76, 24)
        Me.LabC44.TabIndex = 372
        Me.LabC44.Text = "印單"
        Me.LabC44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC44
        '
        Me.ComboC44.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC44.FormattingEnabled = true
        Me.ComboC44.Location = New System.Drawing.Point(143, 105)
        Me.ComboC44.Name = "ComboC44"
        Me.ComboC44.Size = New System.Drawing.Size(158, 24)
        Me.ComboC44.TabIndex = 371
        '
        'TxtItem
        '
        Me.TxtItem.Location = New System.Drawing.Point(143, 281)
        Me.TxtItem.Name = "TxtItem"
        Me.TxtItem.Size = New System.Drawing.Size(158, 22)
        Me.TxtItem.TabIndex = 401
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(56, 281)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 24)
        Me.Label8.TabIndex = 399
        Me.Label8.Text = "商品"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TL
        '
        Me.TL.BackColor = System.Drawing.Color.Transparent
        Me.TL.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TL.ForeColor = System.Drawing.Color.Black
        Me.TL.Location = New System.Drawing.Point(143, 307)
        Me.TL.Name = "TL"
        Me.TL.Size = New System.Drawing.Size(220, 27)
        Me.TL.TabIndex = 400
        Me.TL.Text = "商品代號"
        Me.TL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabC
        '
        Me.LabC.BackColor = System.Drawing.Color.Transparent
        Me.LabC.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC.ForeColor = System.Drawing.Color.Black
        Me.LabC.Location = New System.Drawing.Point(143, 252)
        Me.LabC.Name = "LabC"
        Me.LabC.Size = New System.Drawing.Size(226, 24)
        Me.LabC.TabIndex = 397
        Me.LabC.Text = "顧客名稱"
        Me.LabC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtC
        '
        Me.TxtC.Location = New System.Drawing.Point(143, 226)
        Me.TxtC.Name = "TxtC"
        Me.TxtC.Size = New System.Drawing.Size(158, 22)
        Me.TxtC.TabIndex = 398
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(56, 223)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 24)
        Me.Label6.TabIndex = 396
        Me.Label6.Text = "顧客"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(56, 136)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 24)
        Me.Label7.TabIndex = 395
        Me.Label7.Text = "服務員"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboEmp
        '
        Me.ComboEmp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboEmp.FormattingEnabled = true
        Me.ComboEmp.Location = New System.Drawing.Point(143, 136)
        Me.ComboEmp.Name = "ComboEmp"
        Me.ComboEmp.Size = New System.Drawing.Size(158, 24)
        Me.ComboEmp.TabIndex = 394
        '
        'ckPuC55
        '
        Me.ckPuC55.BackColor = System.Drawing.Color.Transparent
        Me.ckPuC55.ForeColor = System.Drawing.Color.Black
        Me.ckPuC55.Location = New System.Drawing.Point(76, 360)
        Me.ckPuC55.Name = "ckPuC55"
        Me.ckPuC55.Size = New System.Drawing.Size(123, 20)
        Me.ckPuC55.TabIndex = 402
        Me.ckPuC55.Text = "商品圖"
        Me.ckPuC55.UseVisualStyleBackColor = false
        '
        'LabC63
        '
        Me.LabC63.BackColor = System.Drawing.Color.Transparent
        Me.LabC63.ForeColor = System.Drawing.Color.Black
        Me.LabC63.Location = New System.Drawing.Point(56, 12)
        Me.LabC63.Name = "LabC63"
        Me.LabC63.Size = New System.Drawing.Size(76, 24)
        Me.LabC63.TabIndex = 407
        Me.LabC63.Text = "據點"
        Me.LabC63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC63
        '
        Me.ComboC63.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC63.FormattingEnabled = true
        Me.ComboC63.Location = New System.Drawing.Point(143, 12)
        Me.ComboC63.Name = "ComboC63"
        Me.ComboC63.Size = New System.Drawing.Size(158, 24)
        Me.ComboC63.TabIndex = 406
        '
        'ComboDate
        '
        Me.ComboDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDate.FormattingEnabled = true
        Me.ComboDate.Location = New System.Drawing.Point(35, 44)
        Me.ComboDate.Name = "ComboDate"
        Me.ComboDate.Size = New System.Drawing.Size(102, 24)
        Me.ComboDate.TabIndex = 414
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
        Me.Button2.Location = New System.Drawing.Point(260, 435)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(87, 32)
        Me.Button2.TabIndex = 416
        Me.Button2.Text = "關閉"
        Me.Button2.UseVisualStyleBackColor = false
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
        Me.Button1.Location = New System.Drawing.Point(167, 435)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(87, 32)
        Me.Button1.TabIndex = 415
        Me.Button1.Text = "列印"
        Me.Button1.UseVisualStyleBackColor = false
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(56, 164)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 24)
        Me.Label3.TabIndex = 418
        Me.Label3.Text = "缺貨狀況"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboQty
        '
        Me.ComboQty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboQty.FormattingEnabled = true
        Me.ComboQty.Location = New System.Drawing.Point(143, 166)
        Me.ComboQty.Name = "ComboQty"
        Me.ComboQty.Size = New System.Drawing.Size(158, 24)
        Me.ComboQty.TabIndex = 417
        '
        'ckBuy
        '
        Me.ckBuy.BackColor = System.Drawing.Color.Transparent
        Me.ckBuy.ForeColor = System.Drawing.Color.Black
        Me.ckBuy.Location = New System.Drawing.Point(76, 337)
        Me.ckBuy.Name = "ckBuy"
        Me.ckBuy.Size = New System.Drawing.Size(123, 20)
        Me.ckBuy.TabIndex = 419
        Me.ckBuy.Text = "採購未到"
        Me.ckBuy.UseVisualStyleBackColor = false
        '
        'ckTip
        '
        Me.ckTip.BackColor = System.Drawing.Color.Transparent
        Me.ckTip.ForeColor = System.Drawing.Color.Black
        Me.ckTip.Location = New System.Drawing.Point(209, 359)
        Me.ckTip.Name = "ckTip"
        Me.ckTip.Size = New System.Drawing.Size(148, 20)
        Me.ckTip.TabIndex = 420
        Me.ckTip.Text = "商品備註"
        Me.ckTip.UseVisualStyleBackColor = false
        '
        'CkGp
        '
        Me.CkGp.BackColor = System.Drawing.Color.Transparent
        Me.CkGp.ForeColor = System.Drawing.Color.Black
        Me.CkGp.Location = New System.Drawing.Point(209, 337)
        Me.CkGp.Name = "CkGp"
        Me.CkGp.Size = New System.Drawing.Size(163, 20)
        Me.CkGp.TabIndex = 421
        Me.CkGp.Text = "組合商品明細"
        Me.CkGp.UseVisualStyleBackColor = false
        Me.CkGp.Visible = false
        '
        'ckCosts
        '
        Me.ckCosts.BackColor = System.Drawing.Color.Transparent
        Me.ckCosts.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.ckCosts.ForeColor = System.Drawing.Color.Black
        Me.ckCosts.Location = New System.Drawing.Point(76, 383)
        Me.ckCosts.Name = "ckCosts"
        Me.ckCosts.Size = New System.Drawing.Size(162, 22)
        Me.ckCosts.TabIndex = 422
        Me.ckCosts.Text = "成本"
        Me.ckCosts.UseVisualStyleBackColor = false
        '
        'lkSort
        '
        Me.lkSort.BackColor = System.Drawing.Color.Transparent
        Me.lkSort.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lkSort.Location = New System.Drawing.Point(66, 196)
        Me.lkSort.Name = "lkSort"
        Me.lkSort.Size = New System.Drawing.Size(66, 25)
        Me.lkSort.TabIndex = 556
        Me.lkSort.TabStop = true
        Me.lkSort.Text = "排序A~Z"
        Me.lkSort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboOrder
        '
        Me.ComboOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboOrder.FormattingEnabled = true
        Me.ComboOrder.Location = New System.Drawing.Point(143, 196)
        Me.ComboOrder.Name = "ComboOrder"
        Me.ComboOrder.Size = New System.Drawing.Size(158, 24)
        Me.ComboOrder.TabIndex = 557
        Me.ComboOrder.TabStop = false
        '
        'ckPrice
        '
        Me.ckPrice.BackColor = System.Drawing.Color.Transparent
        Me.ckPrice.ForeColor = System.Drawing.Color.Black
        Me.ckPrice.Location = New System.Drawing.Point(209, 383)
        Me.ckPrice.Name = "ckPrice"
        Me.ckPrice.Size = New System.Drawing.Size(157, 20)
        Me.ckPrice.TabIndex = 558
        Me.ckPrice.Text = "單價,折扣,金額"
        Me.ckPrice.UseVisualStyleBackColor = false
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel3.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel3.Location = New System.Drawing.Point(67, 440)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(94, 23)
        Me.LinkLabel3.TabIndex = 909
        Me.LinkLabel3.TabStop = true
        Me.LinkLabel3.Text = "自訂匯出"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LinkLabel3.Visible = false
        '
        'ckstand
        '
        Me.ckstand.BackColor = System.Drawing.Color.Transparent
        Me.ckstand.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.ckstand.ForeColor = System.Drawing.Color.Black
        Me.ckstand.Location = New System.Drawing.Point(76, 407)
        Me.ckstand.Name = "ckstand"
        Me.ckstand.Size = New System.Drawing.Size(162, 22)
        Me.ckstand.TabIndex = 946
        Me.ckstand.Text = "架位"
        Me.ckstand.UseVisualStyleBackColor = false
        '
        'prnItemOrderMoth
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 16!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(376, 473)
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
        Me.Controls.Add(Me.LabC44)
        Me.Controls.Add(Me.ComboC44)
        Me.Controls.Add(Me.LabC45)
        Me.Controls.Add(Me.ComboC45)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtDay2)
        Me.Controls.Add(Me.TxtDay1)
        Me.Controls.Add(Me.ComboStore)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.DoubleBuffered = true
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "prnItemOrderMoth"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "商品訂購統計"
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents ComboStore As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtDay2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtDay1 As System.Windows.Forms.TextBox
    Friend WithEvents LabC45 As System.Windows.Forms.Label
    Friend WithEvents ComboC45 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC44 As System.Windows.Forms.Label
    Friend WithEvents ComboC44 As System.Windows.Forms.ComboBox
    Friend WithEvents TxtItem As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TL As System.Windows.Forms.Label
    Friend WithEvents LabC As System.Windows.Forms.Label
    Friend WithEvents TxtC As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboEmp As System.Windows.Forms.ComboBox
    Friend WithEvents ckPuC55 As System.Windows.Forms.CheckBox
    Friend WithEvents LabC63 As System.Windows.Forms.Label
    Friend WithEvents ComboC63 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboDate As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboQty As System.Windows.Forms.ComboBox
    Friend WithEvents ckBuy As System.Windows.Forms.CheckBox
    Friend WithEvents ckTip As System.Windows.Forms.CheckBox
    Friend WithEvents CkGp As System.Windows.Forms.CheckBox
    Friend WithEvents ckCosts As System.Windows.Forms.CheckBox
    Friend WithEvents lkSort As System.Windows.Forms.LinkLabel
    Friend WithEvents ComboOrder As System.Windows.Forms.ComboBox
    Friend WithEvents ckPrice As CheckBox
    Friend WithEvents LinkLabel3 As LinkLabel
    Friend WithEvents ckstand As CheckBox
End Class
