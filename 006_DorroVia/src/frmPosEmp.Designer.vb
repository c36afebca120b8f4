<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPosEmp
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Button16 As System.Windows.Forms.Button

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents a17 As System.Windows.Forms.Button

    Friend WithEvents a18 As System.Windows.Forms.Button

    Friend WithEvents a19 As System.Windows.Forms.Button

    Friend WithEvents a20 As System.Windows.Forms.Button

    Friend WithEvents a21 As System.Windows.Forms.Button

    Friend WithEvents a22 As System.Windows.Forms.Button

    Friend WithEvents a23 As System.Windows.Forms.Button

    Friend WithEvents a24 As System.Windows.Forms.Button

    Friend WithEvents a25 As System.Windows.Forms.Button

    Friend WithEvents a26 As System.Windows.Forms.Button

    Friend WithEvents a27 As System.Windows.Forms.Button

    Friend WithEvents a28 As System.Windows.Forms.Button

    Friend WithEvents a29 As System.Windows.Forms.Button

    Friend WithEvents a30 As System.Windows.Forms.Button

    Friend WithEvents a31 As System.Windows.Forms.Button

    Friend WithEvents a32 As System.Windows.Forms.Button

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Button5 = New System.Windows.Forms.Button
        Me.lblCount = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblPg = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnPgD = New System.Windows.Forms.Button
        Me.BtnPgU = New System.Windows.Forms.Button
        Me.a16 = New System.Windows.Forms.Button
        Me.a15 = New System.Windows.Forms.Button
        Me.a14 = New System.Windows.Forms.Button
        Me.a13 = New System.Windows.Forms.Button
        Me.a12 = New System.Windows.Forms.Button
        Me.a11 = New System.Windows.Forms.Button
        Me.a10 = New System.Windows.Forms.Button
        Me.a09 = New System.Windows.Forms.Button
        Me.a08 = New System.Windows.Forms.Button
        Me.a07 = New System.Windows.Forms.Button
        Me.a06 = New System.Windows.Forms.Button
        Me.a05 = New System.Windows.Forms.Button
        Me.a04 = New System.Windows.Forms.Button
        Me.a03 = New System.Windows.Forms.Button
        Me.a02 = New System.Windows.Forms.Button
        Me.a01 = New System.Windows.Forms.Button
        Me.Lselect = New System.Windows.Forms.Label
        Me.LCOUNT = New System.Windows.Forms.Label
        Me.LSEX = New System.Windows.Forms.Label
        Me.Lok = New System.Windows.Forms.Label
        Me.Button16 = New System.Windows.Forms.Button
        Me.a17 = New System.Windows.Forms.Button
        Me.a18 = New System.Windows.Forms.Button
        Me.a19 = New System.Windows.Forms.Button
        Me.a20 = New System.Windows.Forms.Button
        Me.a21 = New System.Windows.Forms.Button
        Me.a22 = New System.Windows.Forms.Button
        Me.a23 = New System.Windows.Forms.Button
        Me.a24 = New System.Windows.Forms.Button
        Me.a25 = New System.Windows.Forms.Button
        Me.a26 = New System.Windows.Forms.Button
        Me.a27 = New System.Windows.Forms.Button
        Me.a28 = New System.Windows.Forms.Button
        Me.a29 = New System.Windows.Forms.Button
        Me.a30 = New System.Windows.Forms.Button
        Me.a31 = New System.Windows.Forms.Button
        Me.a32 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(368, 7)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(112, 68)
        Me.Button5.TabIndex = 18
        Me.Button5.Text = "取消"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'lblCount
        '
        Me.lblCount.AutoSize = True
        Me.lblCount.BackColor = System.Drawing.Color.Transparent
        Me.lblCount.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblCount.ForeColor = System.Drawing.Color.Black
        Me.lblCount.Location = New System.Drawing.Point(301, 19)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(16, 16)
        Me.lblCount.TabIndex = 102
        Me.lblCount.Text = "0"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(326, 18)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(24, 19)
        Me.Label14.TabIndex = 101
        Me.Label14.Text = "頁"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(269, 18)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(24, 19)
        Me.Label15.TabIndex = 100
        Me.Label15.Text = "共"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPg
        '
        Me.lblPg.AutoSize = True
        Me.lblPg.BackColor = System.Drawing.Color.Transparent
        Me.lblPg.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblPg.ForeColor = System.Drawing.Color.Black
        Me.lblPg.Location = New System.Drawing.Point(301, 49)
        Me.lblPg.Name = "lblPg"
        Me.lblPg.Size = New System.Drawing.Size(16, 16)
        Me.lblPg.TabIndex = 99
        Me.lblPg.Text = "0"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(328, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(24, 19)
        Me.Label9.TabIndex = 98
        Me.Label9.Text = "頁"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(270, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 19)
        Me.Label3.TabIndex = 96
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
        Me.btnPgD.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.btnPgD.ForeColor = System.Drawing.Color.Black
        Me.btnPgD.Location = New System.Drawing.Point(133, 7)
        Me.btnPgD.Name = "btnPgD"
        Me.btnPgD.Size = New System.Drawing.Size(112, 68)
        Me.btnPgD.TabIndex = 95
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
        Me.BtnPgU.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.BtnPgU.ForeColor = System.Drawing.Color.Black
        Me.BtnPgU.Location = New System.Drawing.Point(16, 7)
        Me.BtnPgU.Name = "BtnPgU"
        Me.BtnPgU.Size = New System.Drawing.Size(112, 68)
        Me.BtnPgU.TabIndex = 94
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
        Me.a16.Location = New System.Drawing.Point(368, 322)
        Me.a16.Name = "a16"
        Me.a16.Size = New System.Drawing.Size(112, 75)
        Me.a16.TabIndex = 93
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
        Me.a15.Location = New System.Drawing.Point(250, 322)
        Me.a15.Name = "a15"
        Me.a15.Size = New System.Drawing.Size(112, 75)
        Me.a15.TabIndex = 92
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
        Me.a14.Location = New System.Drawing.Point(133, 322)
        Me.a14.Name = "a14"
        Me.a14.Size = New System.Drawing.Size(112, 75)
        Me.a14.TabIndex = 91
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
        Me.a13.Location = New System.Drawing.Point(15, 322)
        Me.a13.Name = "a13"
        Me.a13.Size = New System.Drawing.Size(112, 75)
        Me.a13.TabIndex = 90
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
        Me.a12.Location = New System.Drawing.Point(368, 242)
        Me.a12.Name = "a12"
        Me.a12.Size = New System.Drawing.Size(112, 75)
        Me.a12.TabIndex = 89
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
        Me.a11.Location = New System.Drawing.Point(250, 242)
        Me.a11.Name = "a11"
        Me.a11.Size = New System.Drawing.Size(112, 75)
        Me.a11.TabIndex = 88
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
        Me.a10.Location = New System.Drawing.Point(133, 242)
        Me.a10.Name = "a10"
        Me.a10.Size = New System.Drawing.Size(112, 75)
        Me.a10.TabIndex = 87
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
        Me.a09.Location = New System.Drawing.Point(15, 242)
        Me.a09.Name = "a09"
        Me.a09.Size = New System.Drawing.Size(112, 75)
        Me.a09.TabIndex = 86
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
        Me.a08.Location = New System.Drawing.Point(368, 162)
        Me.a08.Name = "a08"
        Me.a08.Size = New System.Drawing.Size(112, 75)
        Me.a08.TabIndex = 85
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
        Me.a07.Location = New System.Drawing.Point(250, 162)
        Me.a07.Name = "a07"
        Me.a07.Size = New System.Drawing.Size(112, 75)
        Me.a07.TabIndex = 84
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
        Me.a06.Location = New System.Drawing.Point(133, 162)
        Me.a06.Name = "a06"
        Me.a06.Size = New System.Drawing.Size(112, 75)
        Me.a06.TabIndex = 83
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
        Me.a05.Location = New System.Drawing.Point(15, 162)
        Me.a05.Name = "a05"
        Me.a05.Size = New System.Drawing.Size(112, 75)
        Me.a05.TabIndex = 82
        Me.a05.UseVisualStyleBackColor = False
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
        Me.a04.Location = New System.Drawing.Point(368, 83)
        Me.a04.Name = "a04"
        Me.a04.Size = New System.Drawing.Size(112, 75)
        Me.a04.TabIndex = 81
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
        Me.a03.Location = New System.Drawing.Point(250, 83)
        Me.a03.Name = "a03"
        Me.a03.Size = New System.Drawing.Size(112, 75)
        Me.a03.TabIndex = 80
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
        Me.a02.Location = New System.Drawing.Point(133, 83)
        Me.a02.Name = "a02"
        Me.a02.Size = New System.Drawing.Size(112, 75)
        Me.a02.TabIndex = 79
        Me.a02.UseVisualStyleBackColor = False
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
        Me.a01.Location = New System.Drawing.Point(15, 83)
        Me.a01.Name = "a01"
        Me.a01.Size = New System.Drawing.Size(112, 75)
        Me.a01.TabIndex = 78
        Me.a01.UseVisualStyleBackColor = False
        '
        'Lselect
        '
        Me.Lselect.Location = New System.Drawing.Point(415, 8)
        Me.Lselect.Name = "Lselect"
        Me.Lselect.Size = New System.Drawing.Size(56, 23)
        Me.Lselect.TabIndex = 103
        Me.Lselect.Text = "0"
        Me.Lselect.Visible = False
        '
        'LCOUNT
        '
        Me.LCOUNT.Location = New System.Drawing.Point(504, 56)
        Me.LCOUNT.Name = "LCOUNT"
        Me.LCOUNT.Size = New System.Drawing.Size(56, 23)
        Me.LCOUNT.TabIndex = 104
        Me.LCOUNT.Text = "0"
        Me.LCOUNT.Visible = False
        '
        'LSEX
        '
        Me.LSEX.ForeColor = System.Drawing.Color.Black
        Me.LSEX.Location = New System.Drawing.Point(424, 63)
        Me.LSEX.Name = "LSEX"
        Me.LSEX.Size = New System.Drawing.Size(56, 23)
        Me.LSEX.TabIndex = 105
        Me.LSEX.Text = "0"
        Me.LSEX.Visible = False
        '
        'Lok
        '
        Me.Lok.Location = New System.Drawing.Point(299, 12)
        Me.Lok.Name = "Lok"
        Me.Lok.Size = New System.Drawing.Size(56, 23)
        Me.Lok.TabIndex = 106
        Me.Lok.Text = "0"
        Me.Lok.Visible = False
        '
        'Button16
        '
        Me.Button16.BackColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(76, Byte), Integer))
        Me.Button16.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Button16.Location = New System.Drawing.Point(256, 24)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(48, 60)
        Me.Button16.TabIndex = 94
        Me.Button16.Text = "上一頁"
        Me.Button16.UseVisualStyleBackColor = False
        '
        'a17
        '
        Me.a17.BackColor = System.Drawing.Color.Transparent
        Me.a17.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a17.FlatAppearance.BorderSize = 0
        Me.a17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a17.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a17.ForeColor = System.Drawing.Color.Black
        Me.a17.Location = New System.Drawing.Point(15, 402)
        Me.a17.Name = "a17"
        Me.a17.Size = New System.Drawing.Size(112, 75)
        Me.a17.TabIndex = 107
        Me.a17.UseVisualStyleBackColor = False
        '
        'a18
        '
        Me.a18.BackColor = System.Drawing.Color.Transparent
        Me.a18.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a18.FlatAppearance.BorderSize = 0
        Me.a18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a18.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a18.ForeColor = System.Drawing.Color.Black
        Me.a18.Location = New System.Drawing.Point(133, 402)
        Me.a18.Name = "a18"
        Me.a18.Size = New System.Drawing.Size(112, 75)
        Me.a18.TabIndex = 108
        Me.a18.UseVisualStyleBackColor = False
        '
        'a19
        '
        Me.a19.BackColor = System.Drawing.Color.Transparent
        Me.a19.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a19.FlatAppearance.BorderSize = 0
        Me.a19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a19.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a19.ForeColor = System.Drawing.Color.Black
        Me.a19.Location = New System.Drawing.Point(250, 402)
        Me.a19.Name = "a19"
        Me.a19.Size = New System.Drawing.Size(112, 75)
        Me.a19.TabIndex = 109
        Me.a19.UseVisualStyleBackColor = False
        '
        'a20
        '
        Me.a20.BackColor = System.Drawing.Color.Transparent
        Me.a20.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a20.FlatAppearance.BorderSize = 0
        Me.a20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a20.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a20.ForeColor = System.Drawing.Color.Black
        Me.a20.Location = New System.Drawing.Point(368, 402)
        Me.a20.Name = "a20"
        Me.a20.Size = New System.Drawing.Size(112, 75)
        Me.a20.TabIndex = 110
        Me.a20.UseVisualStyleBackColor = False
        '
        'a21
        '
        Me.a21.BackColor = System.Drawing.Color.Transparent
        Me.a21.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a21.FlatAppearance.BorderSize = 0
        Me.a21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a21.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a21.ForeColor = System.Drawing.Color.Black
        Me.a21.Location = New System.Drawing.Point(16, 482)
        Me.a21.Name = "a21"
        Me.a21.Size = New System.Drawing.Size(112, 75)
        Me.a21.TabIndex = 111
        Me.a21.UseVisualStyleBackColor = False
        '
        'a22
        '
        Me.a22.BackColor = System.Drawing.Color.Transparent
        Me.a22.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a22.FlatAppearance.BorderSize = 0
        Me.a22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a22.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a22.ForeColor = System.Drawing.Color.Black
        Me.a22.Location = New System.Drawing.Point(133, 482)
        Me.a22.Name = "a22"
        Me.a22.Size = New System.Drawing.Size(112, 75)
        Me.a22.TabIndex = 112
        Me.a22.UseVisualStyleBackColor = False
        '
        'a23
        '
        Me.a23.BackColor = System.Drawing.Color.Transparent
        Me.a23.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a23.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a23.FlatAppearance.BorderSize = 0
        Me.a23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a23.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a23.ForeColor = System.Drawing.Color.Black
        Me.a23.Location = New System.Drawing.Point(250, 482)
        Me.a23.Name = "a23"
        Me.a23.Size = New System.Drawing.Size(112, 75)
        Me.a23.TabIndex = 113
        Me.a23.UseVisualStyleBackColor = False
        '
        'a24
        '
        Me.a24.BackColor = System.Drawing.Color.Transparent
        Me.a24.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a24.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a24.FlatAppearance.BorderSize = 0
        Me.a24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a24.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a24.ForeColor = System.Drawing.Color.Black
        Me.a24.Location = New System.Drawing.Point(368, 482)
        Me.a24.Name = "a24"
        Me.a24.Size = New System.Drawing.Size(112, 75)
        Me.a24.TabIndex = 114
        Me.a24.UseVisualStyleBackColor = False
        '
        'a25
        '
        Me.a25.BackColor = System.Drawing.Color.Transparent
        Me.a25.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a25.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a25.FlatAppearance.BorderSize = 0
        Me.a25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a25.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a25.ForeColor = System.Drawing.Color.Black
        Me.a25.Location = New System.Drawing.Point(16, 562)
        Me.a25.Name = "a25"
        Me.a25.Size = New System.Drawing.Size(112, 75)
        Me.a25.TabIndex = 115
        Me.a25.UseVisualStyleBackColor = False
        '
        'a26
        '
        Me.a26.BackColor = System.Drawing.Color.Transparent
        Me.a26.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a26.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a26.FlatAppearance.BorderSize = 0
        Me.a26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a26.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a26.ForeColor = System.Drawing.Color.Black
        Me.a26.Location = New System.Drawing.Point(133, 562)
        Me.a26.Name = "a26"
        Me.a26.Size = New System.Drawing.Size(112, 75)
        Me.a26.TabIndex = 116
        Me.a26.UseVisualStyleBackColor = False
        '
        'a27
        '
        Me.a27.BackColor = System.Drawing.Color.Transparent
        Me.a27.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a27.FlatAppearance.BorderSize = 0
        Me.a27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a27.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a27.ForeColor = System.Drawing.Color.Black
        Me.a27.Location = New System.Drawing.Point(250, 562)
        Me.a27.Name = "a27"
        Me.a27.Size = New System.Drawing.Size(112, 75)
        Me.a27.TabIndex = 117
        Me.a27.UseVisualStyleBackColor = False
        '
        'a28
        '
        Me.a28.BackColor = System.Drawing.Color.Transparent
        Me.a28.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a28.FlatAppearance.BorderSize = 0
        Me.a28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a28.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a28.ForeColor = System.Drawing.Color.Black
        Me.a28.Location = New System.Drawing.Point(368, 562)
        Me.a28.Name = "a28"
        Me.a28.Size = New System.Drawing.Size(112, 75)
        Me.a28.TabIndex = 118
        Me.a28.UseVisualStyleBackColor = False
        '
        'a29
        '
        Me.a29.BackColor = System.Drawing.Color.Transparent
        Me.a29.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a29.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a29.FlatAppearance.BorderSize = 0
        Me.a29.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a29.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a29.ForeColor = System.Drawing.Color.Black
        Me.a29.Location = New System.Drawing.Point(15, 643)
        Me.a29.Name = "a29"
        Me.a29.Size = New System.Drawing.Size(112, 75)
        Me.a29.TabIndex = 119
        Me.a29.UseVisualStyleBackColor = False
        '
        'a30
        '
        Me.a30.BackColor = System.Drawing.Color.Transparent
        Me.a30.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a30.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a30.FlatAppearance.BorderSize = 0
        Me.a30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a30.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a30.ForeColor = System.Drawing.Color.Black
        Me.a30.Location = New System.Drawing.Point(133, 643)
        Me.a30.Name = "a30"
        Me.a30.Size = New System.Drawing.Size(112, 75)
        Me.a30.TabIndex = 120
        Me.a30.UseVisualStyleBackColor = False
        '
        'a31
        '
        Me.a31.BackColor = System.Drawing.Color.Transparent
        Me.a31.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a31.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a31.FlatAppearance.BorderSize = 0
        Me.a31.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a31.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a31.ForeColor = System.Drawing.Color.Black
        Me.a31.Location = New System.Drawing.Point(251, 643)
        Me.a31.Name = "a31"
        Me.a31.Size = New System.Drawing.Size(112, 75)
        Me.a31.TabIndex = 121
        Me.a31.UseVisualStyleBackColor = False
        '
        'a32
        '
        Me.a32.BackColor = System.Drawing.Color.Transparent
        Me.a32.BackgroundImage = My.Resources.Resources.black_icon2
        Me.a32.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a32.FlatAppearance.BorderSize = 0
        Me.a32.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.a32.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a32.ForeColor = System.Drawing.Color.Black
        Me.a32.Location = New System.Drawing.Point(368, 643)
        Me.a32.Name = "a32"
        Me.a32.Size = New System.Drawing.Size(112, 75)
        Me.a32.TabIndex = 122
        Me.a32.UseVisualStyleBackColor = False
        '
        'frmPosEmp
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 20)
        Me.BackgroundImage = My.Resources.Resources.bg1
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(495, 744)
        Me.ControlBox = False
        Me.Controls.Add(Me.a32)
        Me.Controls.Add(Me.a31)
        Me.Controls.Add(Me.a30)
        Me.Controls.Add(Me.a29)
        Me.Controls.Add(Me.a28)
        Me.Controls.Add(Me.a27)
        Me.Controls.Add(Me.a26)
        Me.Controls.Add(Me.a25)
        Me.Controls.Add(Me.a24)
        Me.Controls.Add(Me.a23)
        Me.Controls.Add(Me.a22)
        Me.Controls.Add(Me.a21)
        Me.Controls.Add(Me.a20)
        Me.Controls.Add(Me.a19)
        Me.Controls.Add(Me.a18)
        Me.Controls.Add(Me.a17)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.LCOUNT)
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
        Me.Controls.Add(Me.a01)
        Me.Controls.Add(Me.Lok)
        Me.Controls.Add(Me.LSEX)
        Me.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.Name = "frmPosEmp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Button5 As System.Windows.Forms.Button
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
    Friend WithEvents a04 As System.Windows.Forms.Button
    Friend WithEvents a03 As System.Windows.Forms.Button
    Friend WithEvents a02 As System.Windows.Forms.Button
    Friend WithEvents a01 As System.Windows.Forms.Button
    Friend WithEvents Lselect As System.Windows.Forms.Label
    Friend WithEvents LCOUNT As System.Windows.Forms.Label
    Friend WithEvents LSEX As System.Windows.Forms.Label
    Friend WithEvents Lok As System.Windows.Forms.Label
End Class
