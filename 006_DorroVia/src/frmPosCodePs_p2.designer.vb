<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPosCodePs_p2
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
        Me.btnClosePan = New System.Windows.Forms.Button()
        Me.a01 = New System.Windows.Forms.Button()
        Me.btnInput = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.panKey = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtkeyin = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Lok = New System.Windows.Forms.Label()
        Me.LSEX = New System.Windows.Forms.Label()
        Me.LCOUNT = New System.Windows.Forms.Label()
        Me.Lselect = New System.Windows.Forms.Label()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblPg = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnPgD = New System.Windows.Forms.Button()
        Me.BtnPgU = New System.Windows.Forms.Button()
        Me.a16 = New System.Windows.Forms.Button()
        Me.a15 = New System.Windows.Forms.Button()
        Me.a14 = New System.Windows.Forms.Button()
        Me.a13 = New System.Windows.Forms.Button()
        Me.a12 = New System.Windows.Forms.Button()
        Me.a11 = New System.Windows.Forms.Button()
        Me.a10 = New System.Windows.Forms.Button()
        Me.a09 = New System.Windows.Forms.Button()
        Me.a08 = New System.Windows.Forms.Button()
        Me.a07 = New System.Windows.Forms.Button()
        Me.a06 = New System.Windows.Forms.Button()
        Me.a05 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.a04 = New System.Windows.Forms.Button()
        Me.a03 = New System.Windows.Forms.Button()
        Me.a02 = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.panKey.SuspendLayout()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClosePan
        '
        Me.btnClosePan.BackColor = System.Drawing.Color.Transparent
        Me.btnClosePan.BackgroundImage = My.Resources.Resources.gray_icon
        Me.btnClosePan.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClosePan.FlatAppearance.BorderSize = 0
        Me.btnClosePan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClosePan.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClosePan.ForeColor = System.Drawing.Color.Black
        Me.btnClosePan.Location = New System.Drawing.Point(266, 8)
        Me.btnClosePan.Name = "btnClosePan"
        Me.btnClosePan.Size = New System.Drawing.Size(107, 70)
        Me.btnClosePan.TabIndex = 114
        Me.btnClosePan.Text = "取消"
        Me.btnClosePan.UseVisualStyleBackColor = False
        '
        'a01
        '
        Me.a01.BackColor = System.Drawing.Color.Transparent
        Me.a01.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a01.FlatAppearance.BorderSize = 0
        Me.a01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a01.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a01.ForeColor = System.Drawing.Color.Black
        Me.a01.Location = New System.Drawing.Point(16, 75)
        Me.a01.Name = "a01"
        Me.a01.Size = New System.Drawing.Size(112, 95)
        Me.a01.TabIndex = 115
        Me.a01.UseVisualStyleBackColor = False
        '
        'btnInput
        '
        Me.btnInput.BackColor = System.Drawing.Color.Transparent
        Me.btnInput.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnInput.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnInput.FlatAppearance.BorderSize = 0
        Me.btnInput.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInput.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInput.ForeColor = System.Drawing.Color.Black
        Me.btnInput.Location = New System.Drawing.Point(268, 392)
        Me.btnInput.Name = "btnInput"
        Me.btnInput.Size = New System.Drawing.Size(107, 64)
        Me.btnInput.TabIndex = 113
        Me.btnInput.Text = "輸入"
        Me.btnInput.UseVisualStyleBackColor = False
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.Transparent
        Me.btnClear.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnClear.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClear.FlatAppearance.BorderSize = 0
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClear.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.ForeColor = System.Drawing.Color.Black
        Me.btnClear.Location = New System.Drawing.Point(155, 391)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(107, 64)
        Me.btnClear.TabIndex = 112
        Me.btnClear.Text = "清空"
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'panKey
        '
        Me.panKey.BackColor = System.Drawing.Color.LightGray
        Me.panKey.BackgroundImage = My.Resources.Resources.bg1
        Me.panKey.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panKey.Controls.Add(Me.Button1)
        Me.panKey.Controls.Add(Me.btnClosePan)
        Me.panKey.Controls.Add(Me.btnInput)
        Me.panKey.Controls.Add(Me.btnClear)
        Me.panKey.Controls.Add(Me.txtkeyin)
        Me.panKey.Controls.Add(Me.Button2)
        Me.panKey.Location = New System.Drawing.Point(500, 6)
        Me.panKey.Name = "panKey"
        Me.panKey.Size = New System.Drawing.Size(388, 466)
        Me.panKey.TabIndex = 149
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.green_icon2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(15, 392)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(111, 64)
        Me.Button1.TabIndex = 152
        Me.Button1.Text = "快速選取"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'txtkeyin
        '
        Me.txtkeyin.Font = New System.Drawing.Font("新細明體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txtkeyin.Location = New System.Drawing.Point(15, 86)
        Me.txtkeyin.Multiline = True
        Me.txtkeyin.Name = "txtkeyin"
        Me.txtkeyin.Size = New System.Drawing.Size(358, 299)
        Me.txtkeyin.TabIndex = 0
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.green_icon2
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(15, 9)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(111, 70)
        Me.Button2.TabIndex = 150
        Me.Button2.Text = "編輯" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "常用" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "備註"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(377, 7)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(107, 61)
        Me.Button5.TabIndex = 114
        Me.Button5.Text = "關閉"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Lok
        '
        Me.Lok.BackColor = System.Drawing.Color.Transparent
        Me.Lok.Location = New System.Drawing.Point(274, 503)
        Me.Lok.Name = "Lok"
        Me.Lok.Size = New System.Drawing.Size(56, 23)
        Me.Lok.TabIndex = 143
        Me.Lok.Text = "0"
        Me.Lok.Visible = False
        '
        'LSEX
        '
        Me.LSEX.BackColor = System.Drawing.Color.Transparent
        Me.LSEX.Location = New System.Drawing.Point(428, 500)
        Me.LSEX.Name = "LSEX"
        Me.LSEX.Size = New System.Drawing.Size(56, 23)
        Me.LSEX.TabIndex = 142
        Me.LSEX.Text = "0"
        Me.LSEX.Visible = False
        '
        'LCOUNT
        '
        Me.LCOUNT.Location = New System.Drawing.Point(366, 500)
        Me.LCOUNT.Name = "LCOUNT"
        Me.LCOUNT.Size = New System.Drawing.Size(56, 23)
        Me.LCOUNT.TabIndex = 141
        Me.LCOUNT.Text = "0"
        Me.LCOUNT.Visible = False
        '
        'Lselect
        '
        Me.Lselect.BackColor = System.Drawing.Color.Transparent
        Me.Lselect.Location = New System.Drawing.Point(336, 503)
        Me.Lselect.Name = "Lselect"
        Me.Lselect.Size = New System.Drawing.Size(56, 23)
        Me.Lselect.TabIndex = 140
        Me.Lselect.Text = "0"
        Me.Lselect.Visible = False
        '
        'lblCount
        '
        Me.lblCount.AutoSize = True
        Me.lblCount.BackColor = System.Drawing.Color.Transparent
        Me.lblCount.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblCount.ForeColor = System.Drawing.Color.Black
        Me.lblCount.Location = New System.Drawing.Point(291, 44)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(16, 16)
        Me.lblCount.TabIndex = 139
        Me.lblCount.Text = "0"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(318, 42)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(24, 21)
        Me.Label14.TabIndex = 138
        Me.Label14.Text = "頁"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(260, 42)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(24, 21)
        Me.Label15.TabIndex = 137
        Me.Label15.Text = "共"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPg
        '
        Me.lblPg.AutoSize = True
        Me.lblPg.BackColor = System.Drawing.Color.Transparent
        Me.lblPg.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblPg.ForeColor = System.Drawing.Color.Black
        Me.lblPg.Location = New System.Drawing.Point(291, 12)
        Me.lblPg.Name = "lblPg"
        Me.lblPg.Size = New System.Drawing.Size(16, 16)
        Me.lblPg.TabIndex = 136
        Me.lblPg.Text = "0"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(318, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(24, 21)
        Me.Label9.TabIndex = 135
        Me.Label9.Text = "頁"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(260, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 21)
        Me.Label3.TabIndex = 134
        Me.Label3.Text = "第"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnPgD
        '
        Me.btnPgD.BackColor = System.Drawing.Color.Transparent
        Me.btnPgD.BackgroundImage = My.Resources.Resources.blue_icon01
        Me.btnPgD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPgD.FlatAppearance.BorderSize = 0
        Me.btnPgD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPgD.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPgD.ForeColor = System.Drawing.Color.Black
        Me.btnPgD.Location = New System.Drawing.Point(134, 3)
        Me.btnPgD.Name = "btnPgD"
        Me.btnPgD.Size = New System.Drawing.Size(112, 60)
        Me.btnPgD.TabIndex = 133
        Me.btnPgD.Text = "下一頁"
        Me.btnPgD.UseVisualStyleBackColor = False
        '
        'BtnPgU
        '
        Me.BtnPgU.BackColor = System.Drawing.Color.Transparent
        Me.BtnPgU.BackgroundImage = My.Resources.Resources.blue_icon01
        Me.BtnPgU.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnPgU.FlatAppearance.BorderSize = 0
        Me.BtnPgU.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPgU.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPgU.ForeColor = System.Drawing.Color.Black
        Me.BtnPgU.Location = New System.Drawing.Point(17, 3)
        Me.BtnPgU.Name = "BtnPgU"
        Me.BtnPgU.Size = New System.Drawing.Size(111, 60)
        Me.BtnPgU.TabIndex = 131
        Me.BtnPgU.Text = "上一頁"
        Me.BtnPgU.UseVisualStyleBackColor = False
        '
        'a16
        '
        Me.a16.BackColor = System.Drawing.Color.Transparent
        Me.a16.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a16.FlatAppearance.BorderSize = 0
        Me.a16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a16.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a16.ForeColor = System.Drawing.Color.Black
        Me.a16.Location = New System.Drawing.Point(369, 378)
        Me.a16.Name = "a16"
        Me.a16.Size = New System.Drawing.Size(112, 95)
        Me.a16.TabIndex = 130
        Me.a16.UseVisualStyleBackColor = False
        '
        'a15
        '
        Me.a15.BackColor = System.Drawing.Color.Transparent
        Me.a15.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a15.FlatAppearance.BorderSize = 0
        Me.a15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a15.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a15.ForeColor = System.Drawing.Color.Black
        Me.a15.Location = New System.Drawing.Point(251, 378)
        Me.a15.Name = "a15"
        Me.a15.Size = New System.Drawing.Size(112, 95)
        Me.a15.TabIndex = 129
        Me.a15.UseVisualStyleBackColor = False
        '
        'a14
        '
        Me.a14.BackColor = System.Drawing.Color.Transparent
        Me.a14.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a14.FlatAppearance.BorderSize = 0
        Me.a14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a14.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a14.ForeColor = System.Drawing.Color.Black
        Me.a14.Location = New System.Drawing.Point(134, 378)
        Me.a14.Name = "a14"
        Me.a14.Size = New System.Drawing.Size(112, 95)
        Me.a14.TabIndex = 128
        Me.a14.UseVisualStyleBackColor = False
        '
        'a13
        '
        Me.a13.BackColor = System.Drawing.Color.Transparent
        Me.a13.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a13.FlatAppearance.BorderSize = 0
        Me.a13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a13.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a13.ForeColor = System.Drawing.Color.Black
        Me.a13.Location = New System.Drawing.Point(16, 378)
        Me.a13.Name = "a13"
        Me.a13.Size = New System.Drawing.Size(112, 95)
        Me.a13.TabIndex = 127
        Me.a13.UseVisualStyleBackColor = False
        '
        'a12
        '
        Me.a12.BackColor = System.Drawing.Color.Transparent
        Me.a12.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a12.FlatAppearance.BorderSize = 0
        Me.a12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a12.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a12.ForeColor = System.Drawing.Color.Black
        Me.a12.Location = New System.Drawing.Point(369, 277)
        Me.a12.Name = "a12"
        Me.a12.Size = New System.Drawing.Size(112, 95)
        Me.a12.TabIndex = 126
        Me.a12.UseVisualStyleBackColor = False
        '
        'a11
        '
        Me.a11.BackColor = System.Drawing.Color.Transparent
        Me.a11.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a11.FlatAppearance.BorderSize = 0
        Me.a11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a11.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a11.ForeColor = System.Drawing.Color.Black
        Me.a11.Location = New System.Drawing.Point(251, 277)
        Me.a11.Name = "a11"
        Me.a11.Size = New System.Drawing.Size(112, 95)
        Me.a11.TabIndex = 125
        Me.a11.UseVisualStyleBackColor = False
        '
        'a10
        '
        Me.a10.BackColor = System.Drawing.Color.Transparent
        Me.a10.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a10.FlatAppearance.BorderSize = 0
        Me.a10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a10.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a10.ForeColor = System.Drawing.Color.Black
        Me.a10.Location = New System.Drawing.Point(134, 277)
        Me.a10.Name = "a10"
        Me.a10.Size = New System.Drawing.Size(112, 95)
        Me.a10.TabIndex = 124
        Me.a10.UseVisualStyleBackColor = False
        '
        'a09
        '
        Me.a09.BackColor = System.Drawing.Color.Transparent
        Me.a09.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a09.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a09.FlatAppearance.BorderSize = 0
        Me.a09.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a09.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a09.ForeColor = System.Drawing.Color.Black
        Me.a09.Location = New System.Drawing.Point(16, 277)
        Me.a09.Name = "a09"
        Me.a09.Size = New System.Drawing.Size(112, 95)
        Me.a09.TabIndex = 123
        Me.a09.UseVisualStyleBackColor = False
        '
        'a08
        '
        Me.a08.BackColor = System.Drawing.Color.Transparent
        Me.a08.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a08.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a08.FlatAppearance.BorderSize = 0
        Me.a08.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a08.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a08.ForeColor = System.Drawing.Color.Black
        Me.a08.Location = New System.Drawing.Point(369, 176)
        Me.a08.Name = "a08"
        Me.a08.Size = New System.Drawing.Size(112, 95)
        Me.a08.TabIndex = 122
        Me.a08.UseVisualStyleBackColor = False
        '
        'a07
        '
        Me.a07.BackColor = System.Drawing.Color.Transparent
        Me.a07.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a07.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a07.FlatAppearance.BorderSize = 0
        Me.a07.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a07.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a07.ForeColor = System.Drawing.Color.Black
        Me.a07.Location = New System.Drawing.Point(251, 176)
        Me.a07.Name = "a07"
        Me.a07.Size = New System.Drawing.Size(112, 95)
        Me.a07.TabIndex = 121
        Me.a07.UseVisualStyleBackColor = False
        '
        'a06
        '
        Me.a06.BackColor = System.Drawing.Color.Transparent
        Me.a06.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a06.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a06.FlatAppearance.BorderSize = 0
        Me.a06.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a06.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a06.ForeColor = System.Drawing.Color.Black
        Me.a06.Location = New System.Drawing.Point(134, 176)
        Me.a06.Name = "a06"
        Me.a06.Size = New System.Drawing.Size(112, 95)
        Me.a06.TabIndex = 120
        Me.a06.UseVisualStyleBackColor = False
        '
        'a05
        '
        Me.a05.BackColor = System.Drawing.Color.Transparent
        Me.a05.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a05.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a05.FlatAppearance.BorderSize = 0
        Me.a05.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a05.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a05.ForeColor = System.Drawing.Color.Black
        Me.a05.Location = New System.Drawing.Point(16, 176)
        Me.a05.Name = "a05"
        Me.a05.Size = New System.Drawing.Size(112, 95)
        Me.a05.TabIndex = 119
        Me.a05.UseVisualStyleBackColor = False
        '
        'Button16
        '
        Me.Button16.BackColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(76, Byte), Integer))
        Me.Button16.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Button16.Location = New System.Drawing.Point(167, 482)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(48, 60)
        Me.Button16.TabIndex = 132
        Me.Button16.Text = "上一頁"
        Me.Button16.UseVisualStyleBackColor = False
        '
        'a04
        '
        Me.a04.BackColor = System.Drawing.Color.Transparent
        Me.a04.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a04.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a04.FlatAppearance.BorderSize = 0
        Me.a04.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a04.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a04.ForeColor = System.Drawing.Color.Black
        Me.a04.Location = New System.Drawing.Point(369, 75)
        Me.a04.Name = "a04"
        Me.a04.Size = New System.Drawing.Size(112, 95)
        Me.a04.TabIndex = 118
        Me.a04.UseVisualStyleBackColor = False
        '
        'a03
        '
        Me.a03.BackColor = System.Drawing.Color.Transparent
        Me.a03.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a03.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a03.FlatAppearance.BorderSize = 0
        Me.a03.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a03.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a03.ForeColor = System.Drawing.Color.Black
        Me.a03.Location = New System.Drawing.Point(251, 75)
        Me.a03.Name = "a03"
        Me.a03.Size = New System.Drawing.Size(112, 95)
        Me.a03.TabIndex = 117
        Me.a03.UseVisualStyleBackColor = False
        '
        'a02
        '
        Me.a02.BackColor = System.Drawing.Color.Transparent
        Me.a02.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a02.FlatAppearance.BorderSize = 0
        Me.a02.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a02.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a02.ForeColor = System.Drawing.Color.Black
        Me.a02.Location = New System.Drawing.Point(134, 75)
        Me.a02.Name = "a02"
        Me.a02.Size = New System.Drawing.Size(112, 95)
        Me.a02.TabIndex = 116
        Me.a02.UseVisualStyleBackColor = False
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmPosCodePs_p2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.bg1
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(890, 477)
        Me.ControlBox = False
        Me.Controls.Add(Me.LCOUNT)
        Me.Controls.Add(Me.panKey)
        Me.Controls.Add(Me.a01)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Lok)
        Me.Controls.Add(Me.LSEX)
        Me.Controls.Add(Me.Lselect)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.lblPg)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnPgD)
        Me.Controls.Add(Me.BtnPgU)
        Me.Controls.Add(Me.a16)
        Me.Controls.Add(Me.a15)
        Me.Controls.Add(Me.a14)
        Me.Controls.Add(Me.a13)
        Me.Controls.Add(Me.a12)
        Me.Controls.Add(Me.a11)
        Me.Controls.Add(Me.a10)
        Me.Controls.Add(Me.a09)
        Me.Controls.Add(Me.a08)
        Me.Controls.Add(Me.a07)
        Me.Controls.Add(Me.a06)
        Me.Controls.Add(Me.a05)
        Me.Controls.Add(Me.a04)
        Me.Controls.Add(Me.a03)
        Me.Controls.Add(Me.a02)
        Me.Controls.Add(Me.Button16)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPosCodePs_p2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmPosCodePs_p2"
        Me.panKey.ResumeLayout(False)
        Me.panKey.PerformLayout()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClosePan As System.Windows.Forms.Button
    Friend WithEvents a01 As System.Windows.Forms.Button
    Friend WithEvents btnInput As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents panKey As System.Windows.Forms.Panel
    Friend WithEvents txtkeyin As System.Windows.Forms.TextBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Lok As System.Windows.Forms.Label
    Friend WithEvents LSEX As System.Windows.Forms.Label
    Friend WithEvents LCOUNT As System.Windows.Forms.Label
    Friend WithEvents Lselect As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblPg As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnPgD As System.Windows.Forms.Button
    Friend WithEvents BtnPgU As System.Windows.Forms.Button
    Friend WithEvents a16 As System.Windows.Forms.Button
    Friend WithEvents a15 As System.Windows.Forms.Button
    Friend WithEvents a14 As System.Windows.Forms.Button
    Friend WithEvents a13 As System.Windows.Forms.Button
    Friend WithEvents a12 As System.Windows.Forms.Button
    Friend WithEvents a11 As System.Windows.Forms.Button
    Friend WithEvents a10 As System.Windows.Forms.Button
    Friend WithEvents a09 As System.Windows.Forms.Button
    Friend WithEvents a08 As System.Windows.Forms.Button
    Friend WithEvents a07 As System.Windows.Forms.Button
    Friend WithEvents a06 As System.Windows.Forms.Button
    Friend WithEvents a05 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents a04 As System.Windows.Forms.Button
    Friend WithEvents a03 As System.Windows.Forms.Button
    Friend WithEvents a02 As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents myRS As System.Windows.Forms.BindingSource
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
