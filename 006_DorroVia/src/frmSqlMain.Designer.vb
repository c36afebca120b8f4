<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSqlMain
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Labelconn = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Labela1 = New System.Windows.Forms.Label()
        Me.Labela2 = New System.Windows.Forms.Label()
        Me.Labela3 = New System.Windows.Forms.Label()
        Me.Labels1 = New System.Windows.Forms.Label()
        Me.Labels2 = New System.Windows.Forms.Label()
        Me.Labels3 = New System.Windows.Forms.Label()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Labelconn1 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Labelapro = New System.Windows.Forms.Label()
        Me.Labelspro = New System.Windows.Forms.Label()
        Me.ButtonS3 = New System.Windows.Forms.RadioButton()
        Me.ButtonS2 = New System.Windows.Forms.RadioButton()
        Me.ButtonS1 = New System.Windows.Forms.RadioButton()
        Me.PanelS3 = New System.Windows.Forms.Panel()
        Me.PanelS1 = New System.Windows.Forms.Panel()
        Me.LinkLabel_PIN = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel9 = New System.Windows.Forms.LinkLabel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel()
        Me.txtTit2 = New System.Windows.Forms.TextBox()
        Me.txtTit = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.PanelS2 = New System.Windows.Forms.Panel()
        Me.PanelS4 = New System.Windows.Forms.Panel()
        Me.ButtonS4 = New System.Windows.Forms.RadioButton()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.PanelS5 = New System.Windows.Forms.Panel()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Labelspro1 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Labelapro1 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Labela11 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Labela22 = New System.Windows.Forms.Label()
        Me.Labela33 = New System.Windows.Forms.Label()
        Me.Labels33 = New System.Windows.Forms.Label()
        Me.Labels11 = New System.Windows.Forms.Label()
        Me.Labels22 = New System.Windows.Forms.Label()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.ButtonS5 = New System.Windows.Forms.RadioButton()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Dim LinkLabel8 As System.Windows.Forms.LinkLabel = New System.Windows.Forms.LinkLabel()
        Me.PanelS3.SuspendLayout()
        Me.PanelS1.SuspendLayout()
        Me.PanelS2.SuspendLayout()
        Me.PanelS4.SuspendLayout()
        Me.PanelS5.SuspendLayout()
        Me.SuspendLayout()
        '
        'LinkLabel8
        '
        LinkLabel8.BackColor = System.Drawing.Color.Transparent
        LinkLabel8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LinkLabel8.LinkColor = System.Drawing.Color.DarkBlue
        LinkLabel8.Location = New System.Drawing.Point(344, 38)
        LinkLabel8.Name = "LinkLabel8"
        LinkLabel8.Size = New System.Drawing.Size(89, 23)
        LinkLabel8.TabIndex = 957
        LinkLabel8.TabStop = True
        LinkLabel8.Text = "手動更新"
        LinkLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        AddHandler LinkLabel8.LinkClicked, AddressOf Me.LinkLabel8_LinkClicked
        '
        'ButtonClose
        '
        Me.ButtonClose.BackColor = System.Drawing.Color.Transparent
        Me.ButtonClose.BackgroundImage = My.Resources.Resources.gray_icon
        Me.ButtonClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonClose.FlatAppearance.BorderSize = 0
        Me.ButtonClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonClose.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.ForeColor = System.Drawing.Color.Black
        Me.ButtonClose.Location = New System.Drawing.Point(883, 4)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(130, 60)
        Me.ButtonClose.TabIndex = 266
        Me.ButtonClose.Tag = ""
        Me.ButtonClose.Text = "關閉"
        Me.ButtonClose.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(18, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 19)
        Me.Label6.TabIndex = 275
        Me.Label6.Text = "授權電腦數："
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Labelconn
        '
        Me.Labelconn.AutoSize = True
        Me.Labelconn.BackColor = System.Drawing.Color.Transparent
        Me.Labelconn.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelconn.ForeColor = System.Drawing.Color.Black
        Me.Labelconn.Location = New System.Drawing.Point(149, 28)
        Me.Labelconn.Name = "Labelconn"
        Me.Labelconn.Size = New System.Drawing.Size(26, 18)
        Me.Labelconn.TabIndex = 276
        Me.Labelconn.Text = "10"
        Me.Labelconn.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(412, 8)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(167, 60)
        Me.Button3.TabIndex = 277
        Me.Button3.Tag = ""
        Me.Button3.Text = "管理登入電腦"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(97, 43)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(187, 19)
        Me.Label9.TabIndex = 279
        Me.Label9.Text = "【試用版/標準版】"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(532, 43)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(162, 19)
        Me.Label10.TabIndex = 280
        Me.Label10.Text = "【企業版】"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(333, 104)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(172, 60)
        Me.Button4.TabIndex = 281
        Me.Button4.Tag = ""
        Me.Button4.Text = "轉入 >>"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(117, 92)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(102, 18)
        Me.Label11.TabIndex = 282
        Me.Label11.Text = "交易筆數："
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(117, 125)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(102, 18)
        Me.Label12.TabIndex = 283
        Me.Label12.Text = "顧客筆數："
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(98, 159)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(121, 18)
        Me.Label13.TabIndex = 284
        Me.Label13.Text = "最後交易日："
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(533, 92)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(139, 18)
        Me.Label14.TabIndex = 285
        Me.Label14.Text = "交易筆數："
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(533, 125)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(139, 18)
        Me.Label15.TabIndex = 286
        Me.Label15.Text = "顧客筆數："
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(533, 159)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(139, 18)
        Me.Label16.TabIndex = 287
        Me.Label16.Text = "最後交易日："
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Labela1
        '
        Me.Labela1.AutoSize = True
        Me.Labela1.BackColor = System.Drawing.Color.Transparent
        Me.Labela1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labela1.ForeColor = System.Drawing.Color.Black
        Me.Labela1.Location = New System.Drawing.Point(225, 92)
        Me.Labela1.Name = "Labela1"
        Me.Labela1.Size = New System.Drawing.Size(26, 18)
        Me.Labela1.TabIndex = 288
        Me.Labela1.Text = "10"
        Me.Labela1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Labela2
        '
        Me.Labela2.AutoSize = True
        Me.Labela2.BackColor = System.Drawing.Color.Transparent
        Me.Labela2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labela2.ForeColor = System.Drawing.Color.Black
        Me.Labela2.Location = New System.Drawing.Point(225, 126)
        Me.Labela2.Name = "Labela2"
        Me.Labela2.Size = New System.Drawing.Size(26, 18)
        Me.Labela2.TabIndex = 289
        Me.Labela2.Text = "10"
        Me.Labela2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Labela3
        '
        Me.Labela3.AutoSize = True
        Me.Labela3.BackColor = System.Drawing.Color.Transparent
        Me.Labela3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labela3.ForeColor = System.Drawing.Color.Black
        Me.Labela3.Location = New System.Drawing.Point(225, 159)
        Me.Labela3.Name = "Labela3"
        Me.Labela3.Size = New System.Drawing.Size(26, 18)
        Me.Labela3.TabIndex = 290
        Me.Labela3.Text = "10"
        Me.Labela3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Labels1
        '
        Me.Labels1.AutoSize = True
        Me.Labels1.BackColor = System.Drawing.Color.Transparent
        Me.Labels1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labels1.ForeColor = System.Drawing.Color.Black
        Me.Labels1.Location = New System.Drawing.Point(683, 92)
        Me.Labels1.Name = "Labels1"
        Me.Labels1.Size = New System.Drawing.Size(26, 18)
        Me.Labels1.TabIndex = 291
        Me.Labels1.Text = "10"
        Me.Labels1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Labels2
        '
        Me.Labels2.AutoSize = True
        Me.Labels2.BackColor = System.Drawing.Color.Transparent
        Me.Labels2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labels2.ForeColor = System.Drawing.Color.Black
        Me.Labels2.Location = New System.Drawing.Point(683, 126)
        Me.Labels2.Name = "Labels2"
        Me.Labels2.Size = New System.Drawing.Size(26, 18)
        Me.Labels2.TabIndex = 292
        Me.Labels2.Text = "10"
        Me.Labels2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Labels3
        '
        Me.Labels3.AutoSize = True
        Me.Labels3.BackColor = System.Drawing.Color.Transparent
        Me.Labels3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labels3.ForeColor = System.Drawing.Color.Black
        Me.Labels3.Location = New System.Drawing.Point(683, 159)
        Me.Labels3.Name = "Labels3"
        Me.Labels3.Size = New System.Drawing.Size(26, 18)
        Me.Labels3.TabIndex = 293
        Me.Labels3.Text = "10"
        Me.Labels3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(190, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 20)
        Me.Label3.TabIndex = 294
        Me.Label3.Text = "登入電腦數："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Labelconn1
        '
        Me.Labelconn1.AutoSize = True
        Me.Labelconn1.BackColor = System.Drawing.Color.Transparent
        Me.Labelconn1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelconn1.ForeColor = System.Drawing.Color.Black
        Me.Labelconn1.Location = New System.Drawing.Point(319, 28)
        Me.Labelconn1.Name = "Labelconn1"
        Me.Labelconn1.Size = New System.Drawing.Size(26, 18)
        Me.Labelconn1.TabIndex = 295
        Me.Labelconn1.Text = "10"
        Me.Labelconn1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel1.Location = New System.Drawing.Point(131, 15)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(186, 16)
        Me.LinkLabel1.TabIndex = 354
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "如何將資料轉入企業版?"
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(18, 17)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(167, 60)
        Me.Button5.TabIndex = 357
        Me.Button5.Tag = ""
        Me.Button5.Text = "取得付費客制功能"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(206, 17)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(139, 60)
        Me.Button6.TabIndex = 358
        Me.Button6.Tag = ""
        Me.Button6.Text = "功能管理"
        Me.Button6.UseVisualStyleBackColor = False
        Me.Button6.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(117, 193)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 18)
        Me.Label2.TabIndex = 359
        Me.Label2.Text = "商品筆數："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(533, 193)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(139, 18)
        Me.Label17.TabIndex = 360
        Me.Label17.Text = "商品筆數："
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Labelapro
        '
        Me.Labelapro.AutoSize = True
        Me.Labelapro.BackColor = System.Drawing.Color.Transparent
        Me.Labelapro.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelapro.ForeColor = System.Drawing.Color.Black
        Me.Labelapro.Location = New System.Drawing.Point(225, 193)
        Me.Labelapro.Name = "Labelapro"
        Me.Labelapro.Size = New System.Drawing.Size(26, 18)
        Me.Labelapro.TabIndex = 361
        Me.Labelapro.Text = "10"
        Me.Labelapro.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Labelspro
        '
        Me.Labelspro.AutoSize = True
        Me.Labelspro.BackColor = System.Drawing.Color.Transparent
        Me.Labelspro.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelspro.ForeColor = System.Drawing.Color.Black
        Me.Labelspro.Location = New System.Drawing.Point(683, 193)
        Me.Labelspro.Name = "Labelspro"
        Me.Labelspro.Size = New System.Drawing.Size(26, 18)
        Me.Labelspro.TabIndex = 362
        Me.Labelspro.Text = "10"
        Me.Labelspro.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ButtonS3
        '
        Me.ButtonS3.Appearance = System.Windows.Forms.Appearance.Button
        Me.ButtonS3.AutoSize = True
        Me.ButtonS3.BackColor = System.Drawing.Color.Transparent
        Me.ButtonS3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonS3.ForeColor = System.Drawing.Color.Black
        Me.ButtonS3.Location = New System.Drawing.Point(19, 253)
        Me.ButtonS3.Name = "ButtonS3"
        Me.ButtonS3.Size = New System.Drawing.Size(121, 29)
        Me.ButtonS3.TabIndex = 422
        Me.ButtonS3.TabStop = True
        Me.ButtonS3.Text = "付費功能管理"
        Me.ButtonS3.UseVisualStyleBackColor = False
        '
        'ButtonS2
        '
        Me.ButtonS2.Appearance = System.Windows.Forms.Appearance.Button
        Me.ButtonS2.AutoSize = True
        Me.ButtonS2.BackColor = System.Drawing.Color.Transparent
        Me.ButtonS2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonS2.ForeColor = System.Drawing.Color.Black
        Me.ButtonS2.Location = New System.Drawing.Point(19, 137)
        Me.ButtonS2.Name = "ButtonS2"
        Me.ButtonS2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonS2.Size = New System.Drawing.Size(121, 29)
        Me.ButtonS2.TabIndex = 421
        Me.ButtonS2.TabStop = True
        Me.ButtonS2.Text = "登入電腦管理"
        Me.ButtonS2.UseVisualStyleBackColor = False
        '
        'ButtonS1
        '
        Me.ButtonS1.Appearance = System.Windows.Forms.Appearance.Button
        Me.ButtonS1.AutoSize = True
        Me.ButtonS1.BackColor = System.Drawing.Color.Transparent
        Me.ButtonS1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonS1.ForeColor = System.Drawing.Color.Black
        Me.ButtonS1.Location = New System.Drawing.Point(19, 20)
        Me.ButtonS1.Name = "ButtonS1"
        Me.ButtonS1.Size = New System.Drawing.Size(87, 29)
        Me.ButtonS1.TabIndex = 420
        Me.ButtonS1.TabStop = True
        Me.ButtonS1.Text = "一般功能"
        Me.ButtonS1.UseVisualStyleBackColor = False
        '
        'PanelS3
        '
        Me.PanelS3.BackColor = System.Drawing.Color.Transparent
        Me.PanelS3.Controls.Add(Me.Button5)
        Me.PanelS3.Controls.Add(Me.Button6)
        Me.PanelS3.Location = New System.Drawing.Point(19, 289)
        Me.PanelS3.Name = "PanelS3"
        Me.PanelS3.Size = New System.Drawing.Size(971, 93)
        Me.PanelS3.TabIndex = 418
        '
        'PanelS1
        '
        Me.PanelS1.BackColor = System.Drawing.Color.Transparent
        Me.PanelS1.Controls.Add(Me.LinkLabel_PIN)
        Me.PanelS1.Controls.Add(Me.LinkLabel9)
        Me.PanelS1.Controls.Add(Me.Button2)
        Me.PanelS1.Controls.Add(Me.TextBox1)
        Me.PanelS1.Controls.Add(Me.Label24)
        Me.PanelS1.Controls.Add(LinkLabel8)
        Me.PanelS1.Controls.Add(Me.LinkLabel7)
        Me.PanelS1.Controls.Add(Me.txtTit2)
        Me.PanelS1.Controls.Add(Me.txtTit)
        Me.PanelS1.Controls.Add(Me.Label21)
        Me.PanelS1.Controls.Add(Me.Label19)
        Me.PanelS1.Location = New System.Drawing.Point(20, 57)
        Me.PanelS1.Name = "PanelS1"
        Me.PanelS1.Size = New System.Drawing.Size(993, 71)
        Me.PanelS1.TabIndex = 417
        '
        'LinkLabel_PIN
        '
        Me.LinkLabel_PIN.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_PIN.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel_PIN.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel_PIN.Location = New System.Drawing.Point(895, 45)
        Me.LinkLabel_PIN.Name = "LinkLabel_PIN"
        Me.LinkLabel_PIN.Size = New System.Drawing.Size(87, 20)
        Me.LinkLabel_PIN.TabIndex = 961
        Me.LinkLabel_PIN.TabStop = True
        Me.LinkLabel_PIN.Text = "優惠連結"
        Me.LinkLabel_PIN.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.LinkLabel_PIN.Visible = False
        '
        'LinkLabel9
        '
        Me.LinkLabel9.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel9.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabel9.Location = New System.Drawing.Point(517, 40)
        Me.LinkLabel9.Name = "LinkLabel9"
        Me.LinkLabel9.Size = New System.Drawing.Size(106, 23)
        Me.LinkLabel9.TabIndex = 957
        Me.LinkLabel9.TabStop = True
        Me.LinkLabel9.Text = "審核授權信件"
        Me.LinkLabel9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(655, 38)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(167, 27)
        Me.Button2.TabIndex = 960
        Me.Button2.Tag = ""
        Me.Button2.Text = "授權進入本系統"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(655, 8)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(167, 22)
        Me.TextBox1.TabIndex = 959
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Navy
        Me.Label24.Location = New System.Drawing.Point(439, 9)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(214, 19)
        Me.Label24.TabIndex = 958
        Me.Label24.Text = "白名單(輸入系統ID或IP)："
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel7
        '
        Me.LinkLabel7.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel7.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabel7.Location = New System.Drawing.Point(344, 9)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(89, 23)
        Me.LinkLabel7.TabIndex = 956
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "支付費用"
        Me.LinkLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabel7.Visible = False
        '
        'txtTit2
        '
        Me.txtTit2.Location = New System.Drawing.Point(134, 38)
        Me.txtTit2.Name = "txtTit2"
        Me.txtTit2.Size = New System.Drawing.Size(204, 22)
        Me.txtTit2.TabIndex = 954
        '
        'txtTit
        '
        Me.txtTit.Location = New System.Drawing.Point(134, 8)
        Me.txtTit.Name = "txtTit"
        Me.txtTit.Size = New System.Drawing.Size(204, 22)
        Me.txtTit.TabIndex = 953
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Navy
        Me.Label21.Location = New System.Drawing.Point(8, 11)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(120, 19)
        Me.Label21.TabIndex = 296
        Me.Label21.Text = "登入ID："
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(8, 38)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 19)
        Me.Label19.TabIndex = 276
        Me.Label19.Text = "電腦系統ID："
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelS2
        '
        Me.PanelS2.BackColor = System.Drawing.Color.Transparent
        Me.PanelS2.Controls.Add(Me.Label6)
        Me.PanelS2.Controls.Add(Me.Labelconn)
        Me.PanelS2.Controls.Add(Me.Button3)
        Me.PanelS2.Controls.Add(Me.Label3)
        Me.PanelS2.Controls.Add(Me.Labelconn1)
        Me.PanelS2.Location = New System.Drawing.Point(19, 171)
        Me.PanelS2.Name = "PanelS2"
        Me.PanelS2.Size = New System.Drawing.Size(971, 78)
        Me.PanelS2.TabIndex = 419
        '
        'PanelS4
        '
        Me.PanelS4.BackColor = System.Drawing.Color.Transparent
        Me.PanelS4.Controls.Add(Me.Button4)
        Me.PanelS4.Controls.Add(Me.Label9)
        Me.PanelS4.Controls.Add(Me.Label10)
        Me.PanelS4.Controls.Add(Me.Label11)
        Me.PanelS4.Controls.Add(Me.Label12)
        Me.PanelS4.Controls.Add(Me.Label13)
        Me.PanelS4.Controls.Add(Me.LinkLabel1)
        Me.PanelS4.Controls.Add(Me.Label14)
        Me.PanelS4.Controls.Add(Me.Labelspro)
        Me.PanelS4.Controls.Add(Me.Label15)
        Me.PanelS4.Controls.Add(Me.Labelapro)
        Me.PanelS4.Controls.Add(Me.Label16)
        Me.PanelS4.Controls.Add(Me.Label17)
        Me.PanelS4.Controls.Add(Me.Labela1)
        Me.PanelS4.Controls.Add(Me.Label2)
        Me.PanelS4.Controls.Add(Me.Labela2)
        Me.PanelS4.Controls.Add(Me.Labela3)
        Me.PanelS4.Controls.Add(Me.Labels3)
        Me.PanelS4.Controls.Add(Me.Labels1)
        Me.PanelS4.Controls.Add(Me.Labels2)
        Me.PanelS4.Location = New System.Drawing.Point(20, 342)
        Me.PanelS4.Name = "PanelS4"
        Me.PanelS4.Size = New System.Drawing.Size(970, 232)
        Me.PanelS4.TabIndex = 423
        '
        'ButtonS4
        '
        Me.ButtonS4.Appearance = System.Windows.Forms.Appearance.Button
        Me.ButtonS4.AutoSize = True
        Me.ButtonS4.BackColor = System.Drawing.Color.Transparent
        Me.ButtonS4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonS4.ForeColor = System.Drawing.Color.Black
        Me.ButtonS4.Location = New System.Drawing.Point(19, 385)
        Me.ButtonS4.Name = "ButtonS4"
        Me.ButtonS4.Size = New System.Drawing.Size(172, 29)
        Me.ButtonS4.TabIndex = 424
        Me.ButtonS4.TabStop = True
        Me.ButtonS4.Text = "資料　轉入　企業版"
        Me.ButtonS4.UseVisualStyleBackColor = False
        '
        'LinkLabel4
        '
        Me.LinkLabel4.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel4.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel4.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel4.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabel4.Location = New System.Drawing.Point(127, 706)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(67, 29)
        Me.LinkLabel4.TabIndex = 604
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "呼叫TV"
        Me.LinkLabel4.Visible = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel2.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabel2.Location = New System.Drawing.Point(81, 680)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(90, 29)
        Me.LinkLabel2.TabIndex = 605
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "備份說明"
        '
        'PanelS5
        '
        Me.PanelS5.BackColor = System.Drawing.Color.Transparent
        Me.PanelS5.Controls.Add(Me.Button7)
        Me.PanelS5.Controls.Add(Me.Button1)
        Me.PanelS5.Controls.Add(Me.Label1)
        Me.PanelS5.Controls.Add(Me.Label4)
        Me.PanelS5.Controls.Add(Me.Label5)
        Me.PanelS5.Controls.Add(Me.Label7)
        Me.PanelS5.Controls.Add(Me.Label8)
        Me.PanelS5.Controls.Add(Me.Label18)
        Me.PanelS5.Controls.Add(Me.Labelspro1)
        Me.PanelS5.Controls.Add(Me.Label20)
        Me.PanelS5.Controls.Add(Me.Labelapro1)
        Me.PanelS5.Controls.Add(Me.Label22)
        Me.PanelS5.Controls.Add(Me.Label23)
        Me.PanelS5.Controls.Add(Me.Labela11)
        Me.PanelS5.Controls.Add(Me.Label25)
        Me.PanelS5.Controls.Add(Me.Labela22)
        Me.PanelS5.Controls.Add(Me.Labela33)
        Me.PanelS5.Controls.Add(Me.Labels33)
        Me.PanelS5.Controls.Add(Me.Labels11)
        Me.PanelS5.Controls.Add(Me.Labels22)
        Me.PanelS5.Location = New System.Drawing.Point(229, 535)
        Me.PanelS5.Name = "PanelS5"
        Me.PanelS5.Size = New System.Drawing.Size(970, 232)
        Me.PanelS5.TabIndex = 606
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Transparent
        Me.Button7.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.Location = New System.Drawing.Point(333, 38)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(172, 60)
        Me.Button7.TabIndex = 363
        Me.Button7.Tag = ""
        Me.Button7.Text = "不轉資料僅轉標準版"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(333, 104)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(172, 60)
        Me.Button1.TabIndex = 281
        Me.Button1.Tag = ""
        Me.Button1.Text = "<< 轉出"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(97, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(187, 19)
        Me.Label1.TabIndex = 279
        Me.Label1.Text = "【標準版】"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(532, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(162, 19)
        Me.Label4.TabIndex = 280
        Me.Label4.Text = "【企業版】"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(117, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 18)
        Me.Label5.TabIndex = 282
        Me.Label5.Text = "交易筆數："
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(117, 125)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(102, 18)
        Me.Label7.TabIndex = 283
        Me.Label7.Text = "顧客筆數："
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(98, 159)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(121, 18)
        Me.Label8.TabIndex = 284
        Me.Label8.Text = "最後交易日："
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Navy
        Me.Label18.Location = New System.Drawing.Point(533, 92)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(139, 18)
        Me.Label18.TabIndex = 285
        Me.Label18.Text = "交易筆數："
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Labelspro1
        '
        Me.Labelspro1.AutoSize = True
        Me.Labelspro1.BackColor = System.Drawing.Color.Transparent
        Me.Labelspro1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelspro1.ForeColor = System.Drawing.Color.Black
        Me.Labelspro1.Location = New System.Drawing.Point(683, 193)
        Me.Labelspro1.Name = "Labelspro1"
        Me.Labelspro1.Size = New System.Drawing.Size(26, 18)
        Me.Labelspro1.TabIndex = 362
        Me.Labelspro1.Text = "10"
        Me.Labelspro1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Navy
        Me.Label20.Location = New System.Drawing.Point(533, 125)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(139, 18)
        Me.Label20.TabIndex = 286
        Me.Label20.Text = "顧客筆數："
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Labelapro1
        '
        Me.Labelapro1.AutoSize = True
        Me.Labelapro1.BackColor = System.Drawing.Color.Transparent
        Me.Labelapro1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelapro1.ForeColor = System.Drawing.Color.Black
        Me.Labelapro1.Location = New System.Drawing.Point(225, 193)
        Me.Labelapro1.Name = "Labelapro1"
        Me.Labelapro1.Size = New System.Drawing.Size(26, 18)
        Me.Labelapro1.TabIndex = 361
        Me.Labelapro1.Text = "10"
        Me.Labelapro1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Navy
        Me.Label22.Location = New System.Drawing.Point(533, 159)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(139, 18)
        Me.Label22.TabIndex = 287
        Me.Label22.Text = "最後交易日："
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Navy
        Me.Label23.Location = New System.Drawing.Point(533, 193)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(139, 18)
        Me.Label23.TabIndex = 360
        Me.Label23.Text = "商品筆數："
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Labela11
        '
        Me.Labela11.AutoSize = True
        Me.Labela11.BackColor = System.Drawing.Color.Transparent
        Me.Labela11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labela11.ForeColor = System.Drawing.Color.Black
        Me.Labela11.Location = New System.Drawing.Point(225, 92)
        Me.Labela11.Name = "Labela11"
        Me.Labela11.Size = New System.Drawing.Size(26, 18)
        Me.Labela11.TabIndex = 288
        Me.Labela11.Text = "10"
        Me.Labela11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Navy
        Me.Label25.Location = New System.Drawing.Point(117, 193)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(102, 18)
        Me.Label25.TabIndex = 359
        Me.Label25.Text = "商品筆數："
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Labela22
        '
        Me.Labela22.AutoSize = True
        Me.Labela22.BackColor = System.Drawing.Color.Transparent
        Me.Labela22.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labela22.ForeColor = System.Drawing.Color.Black
        Me.Labela22.Location = New System.Drawing.Point(225, 126)
        Me.Labela22.Name = "Labela22"
        Me.Labela22.Size = New System.Drawing.Size(26, 18)
        Me.Labela22.TabIndex = 289
        Me.Labela22.Text = "10"
        Me.Labela22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Labela33
        '
        Me.Labela33.AutoSize = True
        Me.Labela33.BackColor = System.Drawing.Color.Transparent
        Me.Labela33.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labela33.ForeColor = System.Drawing.Color.Black
        Me.Labela33.Location = New System.Drawing.Point(225, 159)
        Me.Labela33.Name = "Labela33"
        Me.Labela33.Size = New System.Drawing.Size(26, 18)
        Me.Labela33.TabIndex = 290
        Me.Labela33.Text = "10"
        Me.Labela33.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Labels33
        '
        Me.Labels33.AutoSize = True
        Me.Labels33.BackColor = System.Drawing.Color.Transparent
        Me.Labels33.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labels33.ForeColor = System.Drawing.Color.Black
        Me.Labels33.Location = New System.Drawing.Point(683, 159)
        Me.Labels33.Name = "Labels33"
        Me.Labels33.Size = New System.Drawing.Size(26, 18)
        Me.Labels33.TabIndex = 293
        Me.Labels33.Text = "10"
        Me.Labels33.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Labels11
        '
        Me.Labels11.AutoSize = True
        Me.Labels11.BackColor = System.Drawing.Color.Transparent
        Me.Labels11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labels11.ForeColor = System.Drawing.Color.Black
        Me.Labels11.Location = New System.Drawing.Point(683, 92)
        Me.Labels11.Name = "Labels11"
        Me.Labels11.Size = New System.Drawing.Size(26, 18)
        Me.Labels11.TabIndex = 291
        Me.Labels11.Text = "10"
        Me.Labels11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Labels22
        '
        Me.Labels22.AutoSize = True
        Me.Labels22.BackColor = System.Drawing.Color.Transparent
        Me.Labels22.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labels22.ForeColor = System.Drawing.Color.Black
        Me.Labels22.Location = New System.Drawing.Point(683, 126)
        Me.Labels22.Name = "Labels22"
        Me.Labels22.Size = New System.Drawing.Size(26, 18)
        Me.Labels22.TabIndex = 292
        Me.Labels22.Text = "10"
        Me.Labels22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel3.Location = New System.Drawing.Point(47, 626)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(186, 16)
        Me.LinkLabel3.TabIndex = 354
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "如何將資料轉入企業版?"
        Me.LinkLabel3.Visible = False
        '
        'ButtonS5
        '
        Me.ButtonS5.Appearance = System.Windows.Forms.Appearance.Button
        Me.ButtonS5.AutoSize = True
        Me.ButtonS5.BackColor = System.Drawing.Color.Transparent
        Me.ButtonS5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonS5.ForeColor = System.Drawing.Color.Black
        Me.ButtonS5.Location = New System.Drawing.Point(19, 580)
        Me.ButtonS5.Name = "ButtonS5"
        Me.ButtonS5.Size = New System.Drawing.Size(172, 29)
        Me.ButtonS5.TabIndex = 425
        Me.ButtonS5.TabStop = True
        Me.ButtonS5.Text = "資料　轉出　標準版"
        Me.ButtonS5.UseVisualStyleBackColor = False
        '
        'LinkLabel5
        '
        Me.LinkLabel5.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel5.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel5.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel5.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabel5.Location = New System.Drawing.Point(53, 705)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(68, 29)
        Me.LinkLabel5.TabIndex = 607
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "下載TV"
        Me.LinkLabel5.Visible = False
        '
        'LinkLabel6
        '
        Me.LinkLabel6.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel6.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel6.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel6.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabel6.Location = New System.Drawing.Point(12, 680)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(67, 29)
        Me.LinkLabel6.TabIndex = 608
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "呼叫AD"
        '
        'frmSqlMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry1
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1014, 705)
        Me.Controls.Add(Me.LinkLabel6)
        Me.Controls.Add(Me.LinkLabel5)
        Me.Controls.Add(Me.ButtonS5)
        Me.Controls.Add(Me.PanelS5)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.LinkLabel4)
        Me.Controls.Add(Me.ButtonS4)
        Me.Controls.Add(Me.ButtonS3)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.ButtonS2)
        Me.Controls.Add(Me.ButtonS1)
        Me.Controls.Add(Me.PanelS3)
        Me.Controls.Add(Me.PanelS2)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.PanelS4)
        Me.Controls.Add(Me.PanelS1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSqlMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "營業報表"
        Me.PanelS3.ResumeLayout(False)
        Me.PanelS1.ResumeLayout(False)
        Me.PanelS1.PerformLayout()
        Me.PanelS2.ResumeLayout(False)
        Me.PanelS2.PerformLayout()
        Me.PanelS4.ResumeLayout(False)
        Me.PanelS4.PerformLayout()
        Me.PanelS5.ResumeLayout(False)
        Me.PanelS5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Labelconn As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Labela1 As System.Windows.Forms.Label
    Friend WithEvents Labela2 As System.Windows.Forms.Label
    Friend WithEvents Labela3 As System.Windows.Forms.Label
    Friend WithEvents Labels1 As System.Windows.Forms.Label
    Friend WithEvents Labels2 As System.Windows.Forms.Label
    Friend WithEvents Labels3 As System.Windows.Forms.Label
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Labelconn1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Labelapro As System.Windows.Forms.Label
    Friend WithEvents Labelspro As System.Windows.Forms.Label
    Friend WithEvents ButtonS3 As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonS2 As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonS1 As System.Windows.Forms.RadioButton
    Friend WithEvents PanelS3 As System.Windows.Forms.Panel
    Friend WithEvents PanelS1 As System.Windows.Forms.Panel
    Friend WithEvents PanelS2 As System.Windows.Forms.Panel
    Friend WithEvents PanelS4 As System.Windows.Forms.Panel
    Friend WithEvents ButtonS4 As System.Windows.Forms.RadioButton
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents PanelS5 As System.Windows.Forms.Panel
    Friend WithEvents ButtonS5 As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Labelspro1 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Labelapro1 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Labela11 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Labela22 As System.Windows.Forms.Label
    Friend WithEvents Labela33 As System.Windows.Forms.Label
    Friend WithEvents Labels33 As System.Windows.Forms.Label
    Friend WithEvents Labels11 As System.Windows.Forms.Label
    Friend WithEvents Labels22 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtTit2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTit As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel7 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel9 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel_PIN As System.Windows.Forms.LinkLabel
End Class
