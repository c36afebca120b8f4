<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmkeyboard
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
        Me.Button13 = New System.Windows.Forms.Button()
        Me.CmdCl = New System.Windows.Forms.Button()
        Me.cmdC = New System.Windows.Forms.Button()
        Me.Button0 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.nZ = New System.Windows.Forms.Button()
        Me.nY = New System.Windows.Forms.Button()
        Me.nX = New System.Windows.Forms.Button()
        Me.nW = New System.Windows.Forms.Button()
        Me.nV = New System.Windows.Forms.Button()
        Me.nU = New System.Windows.Forms.Button()
        Me.nT = New System.Windows.Forms.Button()
        Me.nS = New System.Windows.Forms.Button()
        Me.nR = New System.Windows.Forms.Button()
        Me.nQ = New System.Windows.Forms.Button()
        Me.nP = New System.Windows.Forms.Button()
        Me.nO = New System.Windows.Forms.Button()
        Me.nN = New System.Windows.Forms.Button()
        Me.nM = New System.Windows.Forms.Button()
        Me.nL = New System.Windows.Forms.Button()
        Me.nB = New System.Windows.Forms.Button()
        Me.nH = New System.Windows.Forms.Button()
        Me.nG = New System.Windows.Forms.Button()
        Me.nF = New System.Windows.Forms.Button()
        Me.nI = New System.Windows.Forms.Button()
        Me.nA = New System.Windows.Forms.Button()
        Me.nE = New System.Windows.Forms.Button()
        Me.nC = New System.Windows.Forms.Button()
        Me.nD = New System.Windows.Forms.Button()
        Me.nJ = New System.Windows.Forms.Button()
        Me.nK = New System.Windows.Forms.Button()
        Me.lblTit = New System.Windows.Forms.Label()
        Me.nz1 = New System.Windows.Forms.Button()
        Me.nz2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.Transparent
        Me.Button13.BackgroundImage = My.Resources.Resources.blue_icon01
        Me.Button13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button13.FlatAppearance.BorderSize = 0
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button13.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.ForeColor = System.Drawing.Color.Black
        Me.Button13.Location = New System.Drawing.Point(703, 362)
        Me.Button13.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(140, 70)
        Me.Button13.TabIndex = 12
        Me.Button13.Text = "帶回"
        Me.Button13.UseVisualStyleBackColor = False
        '
        'CmdCl
        '
        Me.CmdCl.BackColor = System.Drawing.Color.Transparent
        Me.CmdCl.BackgroundImage = My.Resources.Resources.black_icon2
        Me.CmdCl.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdCl.FlatAppearance.BorderSize = 0
        Me.CmdCl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdCl.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCl.ForeColor = System.Drawing.Color.Black
        Me.CmdCl.Location = New System.Drawing.Point(773, 210)
        Me.CmdCl.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CmdCl.Name = "CmdCl"
        Me.CmdCl.Size = New System.Drawing.Size(70, 70)
        Me.CmdCl.TabIndex = 14
        Me.CmdCl.Text = "←"
        Me.CmdCl.UseVisualStyleBackColor = False
        '
        'cmdC
        '
        Me.cmdC.BackColor = System.Drawing.Color.Transparent
        Me.cmdC.BackgroundImage = My.Resources.Resources.black_icon2
        Me.cmdC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdC.FlatAppearance.BorderSize = 0
        Me.cmdC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdC.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdC.ForeColor = System.Drawing.Color.Black
        Me.cmdC.Location = New System.Drawing.Point(773, 134)
        Me.cmdC.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdC.Name = "cmdC"
        Me.cmdC.Size = New System.Drawing.Size(70, 70)
        Me.cmdC.TabIndex = 13
        Me.cmdC.Text = "C"
        Me.cmdC.UseVisualStyleBackColor = False
        '
        'Button0
        '
        Me.Button0.BackColor = System.Drawing.Color.Transparent
        Me.Button0.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button0.FlatAppearance.BorderSize = 0
        Me.Button0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button0.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button0.ForeColor = System.Drawing.Color.Black
        Me.Button0.Location = New System.Drawing.Point(773, 286)
        Me.Button0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button0.Name = "Button0"
        Me.Button0.Size = New System.Drawing.Size(70, 70)
        Me.Button0.TabIndex = 11
        Me.Button0.Text = "0"
        Me.Button0.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(697, 286)
        Me.Button3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(70, 70)
        Me.Button3.TabIndex = 10
        Me.Button3.Text = "3"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(621, 286)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(70, 70)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "2"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(545, 286)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(70, 70)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "1"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(697, 210)
        Me.Button6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(70, 70)
        Me.Button6.TabIndex = 7
        Me.Button6.Text = "6"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(621, 210)
        Me.Button5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(70, 70)
        Me.Button5.TabIndex = 6
        Me.Button5.Text = "5"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(545, 210)
        Me.Button4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(70, 70)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "4"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Transparent
        Me.Button8.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.Color.Black
        Me.Button8.Location = New System.Drawing.Point(621, 134)
        Me.Button8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(70, 70)
        Me.Button8.TabIndex = 3
        Me.Button8.Text = "8"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.Transparent
        Me.Button9.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button9.FlatAppearance.BorderSize = 0
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.Color.Black
        Me.Button9.Location = New System.Drawing.Point(697, 134)
        Me.Button9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(70, 70)
        Me.Button9.TabIndex = 4
        Me.Button9.Text = "9"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Transparent
        Me.Button7.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.Location = New System.Drawing.Point(545, 134)
        Me.Button7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(70, 70)
        Me.Button7.TabIndex = 2
        Me.Button7.Text = "7"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(12, 71)
        Me.TextBox1.MaxLength = 10
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(831, 50)
        Me.TextBox1.TabIndex = 1
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.Transparent
        Me.Button10.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button10.FlatAppearance.BorderSize = 0
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.ForeColor = System.Drawing.Color.Black
        Me.Button10.Location = New System.Drawing.Point(551, 362)
        Me.Button10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(140, 70)
        Me.Button10.TabIndex = 15
        Me.Button10.Text = "取消"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'nZ
        '
        Me.nZ.BackColor = System.Drawing.Color.Transparent
        Me.nZ.BackgroundImage = My.Resources.Resources.black_icon2
        Me.nZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nZ.FlatAppearance.BorderSize = 0
        Me.nZ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nZ.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nZ.ForeColor = System.Drawing.Color.Black
        Me.nZ.Location = New System.Drawing.Point(469, 210)
        Me.nZ.Name = "nZ"
        Me.nZ.Size = New System.Drawing.Size(70, 70)
        Me.nZ.TabIndex = 106
        Me.nZ.Text = "Z"
        Me.nZ.UseVisualStyleBackColor = False
        '
        'nY
        '
        Me.nY.BackColor = System.Drawing.Color.Transparent
        Me.nY.BackgroundImage = My.Resources.Resources.black_icon2
        Me.nY.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nY.FlatAppearance.BorderSize = 0
        Me.nY.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nY.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nY.ForeColor = System.Drawing.Color.Black
        Me.nY.Location = New System.Drawing.Point(469, 134)
        Me.nY.Name = "nY"
        Me.nY.Size = New System.Drawing.Size(70, 70)
        Me.nY.TabIndex = 107
        Me.nY.Text = "Y"
        Me.nY.UseVisualStyleBackColor = False
        '
        'nX
        '
        Me.nX.BackColor = System.Drawing.Color.Transparent
        Me.nX.BackgroundImage = My.Resources.Resources.black_icon2
        Me.nX.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nX.FlatAppearance.BorderSize = 0
        Me.nX.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nX.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nX.ForeColor = System.Drawing.Color.Black
        Me.nX.Location = New System.Drawing.Point(393, 362)
        Me.nX.Name = "nX"
        Me.nX.Size = New System.Drawing.Size(70, 70)
        Me.nX.TabIndex = 108
        Me.nX.Text = "X"
        Me.nX.UseVisualStyleBackColor = False
        '
        'nW
        '
        Me.nW.BackColor = System.Drawing.Color.Transparent
        Me.nW.BackgroundImage = My.Resources.Resources.black_icon2
        Me.nW.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nW.FlatAppearance.BorderSize = 0
        Me.nW.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nW.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nW.ForeColor = System.Drawing.Color.Black
        Me.nW.Location = New System.Drawing.Point(393, 286)
        Me.nW.Name = "nW"
        Me.nW.Size = New System.Drawing.Size(70, 70)
        Me.nW.TabIndex = 109
        Me.nW.Text = "W"
        Me.nW.UseVisualStyleBackColor = False
        '
        'nV
        '
        Me.nV.BackColor = System.Drawing.Color.Transparent
        Me.nV.BackgroundImage = My.Resources.Resources.black_icon2
        Me.nV.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nV.FlatAppearance.BorderSize = 0
        Me.nV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nV.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nV.ForeColor = System.Drawing.Color.Black
        Me.nV.Location = New System.Drawing.Point(393, 210)
        Me.nV.Name = "nV"
        Me.nV.Size = New System.Drawing.Size(70, 70)
        Me.nV.TabIndex = 110
        Me.nV.Text = "V"
        Me.nV.UseVisualStyleBackColor = False
        '
        'nU
        '
        Me.nU.BackColor = System.Drawing.Color.Transparent
        Me.nU.BackgroundImage = My.Resources.Resources.black_icon2
        Me.nU.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nU.FlatAppearance.BorderSize = 0
        Me.nU.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nU.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nU.ForeColor = System.Drawing.Color.Black
        Me.nU.Location = New System.Drawing.Point(393, 134)
        Me.nU.Name = "nU"
        Me.nU.Size = New System.Drawing.Size(70, 70)
        Me.nU.TabIndex = 111
        Me.nU.Text = "U"
        Me.nU.UseVisualStyleBackColor = False
        '
        'nT
        '
        Me.nT.BackColor = System.Drawing.Color.Transparent
        Me.nT.BackgroundImage = My.Resources.Resources.black_icon2
        Me.nT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nT.FlatAppearance.BorderSize = 0
        Me.nT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nT.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nT.ForeColor = System.Drawing.Color.Black
        Me.nT.Location = New System.Drawing.Point(317, 362)
        Me.nT.Name = "nT"
        Me.nT.Size = New System.Drawing.Size(70, 70)
        Me.nT.TabIndex = 112
        Me.nT.Text = "T"
        Me.nT.UseVisualStyleBackColor = False
        '
        'nS
        '
        Me.nS.BackColor = System.Drawing.Color.Transparent
        Me.nS.BackgroundImage = My.Resources.Resources.black_icon2
        Me.nS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nS.FlatAppearance.BorderSize = 0
        Me.nS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nS.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nS.ForeColor = System.Drawing.Color.Black
        Me.nS.Location = New System.Drawing.Point(317, 286)
        Me.nS.Name = "nS"
        Me.nS.Size = New System.Drawing.Size(70, 70)
        Me.nS.TabIndex = 113
        Me.nS.Text = "S"
        Me.nS.UseVisualStyleBackColor = False
        '
        'nR
        '
        Me.nR.BackColor = System.Drawing.Color.Transparent
        Me.nR.BackgroundImage = My.Resources.Resources.black_icon2
        Me.nR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nR.FlatAppearance.BorderSize = 0
        Me.nR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nR.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nR.ForeColor = System.Drawing.Color.Black
        Me.nR.Location = New System.Drawing.Point(317, 210)
        Me.nR.Name = "nR"
        Me.nR.Size = New System.Drawing.Size(70, 70)
        Me.nR.TabIndex = 114
        Me.nR.Text = "R"
        Me.nR.UseVisualStyleBackColor = False
        '
        'nQ
        '
        Me.nQ.BackColor = System.Drawing.Color.Transparent
        Me.nQ.BackgroundImage = My.Resources.Resources.black_icon2
        Me.nQ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nQ.FlatAppearance.BorderSize = 0
        Me.nQ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nQ.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nQ.ForeColor = System.Drawing.Color.Black
        Me.nQ.Location = New System.Drawing.Point(317, 134)
        Me.nQ.Name = "nQ"
        Me.nQ.Size = New System.Drawing.Size(70, 70)
        Me.nQ.TabIndex = 115
        Me.nQ.Text = "Q"
        Me.nQ.UseVisualStyleBackColor = False
        '
        'nP
        '
        Me.nP.BackColor = System.Drawing.Color.Transparent
        Me.nP.BackgroundImage = My.Resources.Resources.black_icon2
        Me.nP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nP.FlatAppearance.BorderSize = 0
        Me.nP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nP.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nP.ForeColor = System.Drawing.Color.Black
        Me.nP.Location = New System.Drawing.Point(241, 362)
        Me.nP.Name = "nP"
        Me.nP.Size = New System.Drawing.Size(70, 70)
        Me.nP.TabIndex = 116
        Me.nP.Text = "P"
        Me.nP.UseVisualStyleBackColor = False
        '
        'nO
        '
        Me.nO.BackColor = System.Drawing.Color.Transparent
        Me.nO.BackgroundImage = My.Resources.Resources.black_icon2
        Me.nO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nO.FlatAppearance.BorderSize = 0
        Me.nO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nO.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nO.ForeColor = System.Drawing.Color.Black
        Me.nO.Location = New System.Drawing.Point(241, 286)
        Me.nO.Name = "nO"
        Me.nO.Size = New System.Drawing.Size(70, 70)
        Me.nO.TabIndex = 117
        Me.nO.Text = "O"
        Me.nO.UseVisualStyleBackColor = False
        '
        'nN
        '
        Me.nN.BackColor = System.Drawing.Color.Transparent
        Me.nN.BackgroundImage = My.Resources.Resources.black_icon2
        Me.nN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nN.FlatAppearance.BorderSize = 0
        Me.nN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nN.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nN.ForeColor = System.Drawing.Color.Black
        Me.nN.Location = New System.Drawing.Point(241, 210)
        Me.nN.Name = "nN"
        Me.nN.Size = New System.Drawing.Size(70, 70)
        Me.nN.TabIndex = 118
        Me.nN.Text = "N"
        Me.nN.UseVisualStyleBackColor = False
        '
        'nM
        '
        Me.nM.BackColor = System.Drawing.Color.Transparent
        Me.nM.BackgroundImage = My.Resources.Resources.black_icon2
        Me.nM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nM.FlatAppearance.BorderSize = 0
        Me.nM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nM.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nM.ForeColor = System.Drawing.Color.Black
        Me.nM.Location = New System.Drawing.Point(241, 134)
        Me.nM.Name = "nM"
        Me.nM.Size = New System.Drawing.Size(70, 70)
        Me.nM.TabIndex = 119
        Me.nM.Text = "M"
        Me.nM.UseVisualStyleBackColor = False
        '
        'nL
        '
        Me.nL.BackColor = System.Drawing.Color.Transparent
        Me.nL.BackgroundImage = My.Resources.Resources.black_icon2
        Me.nL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nL.FlatAppearance.BorderSize = 0
        Me.nL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nL.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nL.ForeColor = System.Drawing.Color.Black
        Me.nL.Location = New System.Drawing.Point(165, 362)
        Me.nL.Name = "nL"
        Me.nL.Size = New System.Drawing.Size(70, 70)
        Me.nL.TabIndex = 120
        Me.nL.Text = "L"
        Me.nL.UseVisualStyleBackColor = False
        '
        'nB
        '
        Me.nB.BackColor = System.Drawing.Color.Transparent
        Me.nB.BackgroundImage = My.Resources.Resources.black_icon2
        Me.nB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nB.FlatAppearance.BorderSize = 0
        Me.nB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nB.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nB.ForeColor = System.Drawing.Color.Black
        Me.nB.Location = New System.Drawing.Point(13, 210)
        Me.nB.Name = "nB"
        Me.nB.Size = New System.Drawing.Size(70, 70)
        Me.nB.TabIndex = 121
        Me.nB.Text = "B"
        Me.nB.UseVisualStyleBackColor = False
        '
        'nH
        '
        Me.nH.BackColor = System.Drawing.Color.Transparent
        Me.nH.BackgroundImage = My.Resources.Resources.black_icon2
        Me.nH.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nH.FlatAppearance.BorderSize = 0
        Me.nH.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nH.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nH.ForeColor = System.Drawing.Color.Black
        Me.nH.Location = New System.Drawing.Point(89, 362)
        Me.nH.Name = "nH"
        Me.nH.Size = New System.Drawing.Size(70, 70)
        Me.nH.TabIndex = 128
        Me.nH.Text = "H"
        Me.nH.UseVisualStyleBackColor = False
        '
        'nG
        '
        Me.nG.BackColor = System.Drawing.Color.Transparent
        Me.nG.BackgroundImage = My.Resources.Resources.black_icon2
        Me.nG.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nG.FlatAppearance.BorderSize = 0
        Me.nG.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nG.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nG.ForeColor = System.Drawing.Color.Black
        Me.nG.Location = New System.Drawing.Point(89, 286)
        Me.nG.Name = "nG"
        Me.nG.Size = New System.Drawing.Size(70, 70)
        Me.nG.TabIndex = 125
        Me.nG.Text = "G"
        Me.nG.UseVisualStyleBackColor = False
        '
        'nF
        '
        Me.nF.BackColor = System.Drawing.Color.Transparent
        Me.nF.BackgroundImage = My.Resources.Resources.black_icon2
        Me.nF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nF.FlatAppearance.BorderSize = 0
        Me.nF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nF.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nF.ForeColor = System.Drawing.Color.Black
        Me.nF.Location = New System.Drawing.Point(89, 210)
        Me.nF.Name = "nF"
        Me.nF.Size = New System.Drawing.Size(70, 70)
        Me.nF.TabIndex = 122
        Me.nF.Text = "F"
        Me.nF.UseVisualStyleBackColor = False
        '
        'nI
        '
        Me.nI.BackColor = System.Drawing.Color.Transparent
        Me.nI.BackgroundImage = My.Resources.Resources.black_icon2
        Me.nI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nI.FlatAppearance.BorderSize = 0
        Me.nI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nI.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nI.ForeColor = System.Drawing.Color.Black
        Me.nI.Location = New System.Drawing.Point(165, 134)
        Me.nI.Name = "nI"
        Me.nI.Size = New System.Drawing.Size(70, 70)
        Me.nI.TabIndex = 131
        Me.nI.Text = "I"
        Me.nI.UseVisualStyleBackColor = False
        '
        'nA
        '
        Me.nA.BackColor = System.Drawing.Color.Transparent
        Me.nA.BackgroundImage = My.Resources.Resources.black_icon2
        Me.nA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nA.FlatAppearance.BorderSize = 0
        Me.nA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nA.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nA.ForeColor = System.Drawing.Color.Black
        Me.nA.Location = New System.Drawing.Point(13, 134)
        Me.nA.Name = "nA"
        Me.nA.Size = New System.Drawing.Size(70, 70)
        Me.nA.TabIndex = 129
        Me.nA.Text = "A"
        Me.nA.UseVisualStyleBackColor = False
        '
        'nE
        '
        Me.nE.BackColor = System.Drawing.Color.Transparent
        Me.nE.BackgroundImage = My.Resources.Resources.black_icon2
        Me.nE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nE.FlatAppearance.BorderSize = 0
        Me.nE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nE.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nE.ForeColor = System.Drawing.Color.Black
        Me.nE.Location = New System.Drawing.Point(89, 134)
        Me.nE.Name = "nE"
        Me.nE.Size = New System.Drawing.Size(70, 70)
        Me.nE.TabIndex = 130
        Me.nE.Text = "E"
        Me.nE.UseVisualStyleBackColor = False
        '
        'nC
        '
        Me.nC.BackColor = System.Drawing.Color.Transparent
        Me.nC.BackgroundImage = My.Resources.Resources.black_icon2
        Me.nC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nC.FlatAppearance.BorderSize = 0
        Me.nC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nC.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nC.ForeColor = System.Drawing.Color.Black
        Me.nC.Location = New System.Drawing.Point(13, 286)
        Me.nC.Name = "nC"
        Me.nC.Size = New System.Drawing.Size(70, 70)
        Me.nC.TabIndex = 124
        Me.nC.Text = "C"
        Me.nC.UseVisualStyleBackColor = False
        '
        'nD
        '
        Me.nD.BackColor = System.Drawing.Color.Transparent
        Me.nD.BackgroundImage = My.Resources.Resources.black_icon2
        Me.nD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nD.FlatAppearance.BorderSize = 0
        Me.nD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nD.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Bold)
        Me.nD.ForeColor = System.Drawing.Color.Black
        Me.nD.Location = New System.Drawing.Point(13, 362)
        Me.nD.Name = "nD"
        Me.nD.Size = New System.Drawing.Size(70, 70)
        Me.nD.TabIndex = 127
        Me.nD.Text = "D"
        Me.nD.UseVisualStyleBackColor = False
        '
        'nJ
        '
        Me.nJ.BackColor = System.Drawing.Color.Transparent
        Me.nJ.BackgroundImage = My.Resources.Resources.black_icon2
        Me.nJ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nJ.FlatAppearance.BorderSize = 0
        Me.nJ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nJ.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nJ.ForeColor = System.Drawing.Color.Black
        Me.nJ.Location = New System.Drawing.Point(165, 210)
        Me.nJ.Name = "nJ"
        Me.nJ.Size = New System.Drawing.Size(70, 70)
        Me.nJ.TabIndex = 123
        Me.nJ.Text = "J"
        Me.nJ.UseVisualStyleBackColor = False
        '
        'nK
        '
        Me.nK.BackColor = System.Drawing.Color.Transparent
        Me.nK.BackgroundImage = My.Resources.Resources.black_icon2
        Me.nK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nK.FlatAppearance.BorderSize = 0
        Me.nK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nK.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nK.ForeColor = System.Drawing.Color.Black
        Me.nK.Location = New System.Drawing.Point(165, 286)
        Me.nK.Name = "nK"
        Me.nK.Size = New System.Drawing.Size(70, 70)
        Me.nK.TabIndex = 126
        Me.nK.Text = "K"
        Me.nK.UseVisualStyleBackColor = False
        '
        'lblTit
        '
        Me.lblTit.BackColor = System.Drawing.Color.Transparent
        Me.lblTit.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTit.ForeColor = System.Drawing.Color.DarkRed
        Me.lblTit.Location = New System.Drawing.Point(12, 9)
        Me.lblTit.Name = "lblTit"
        Me.lblTit.Size = New System.Drawing.Size(831, 59)
        Me.lblTit.TabIndex = 132
        Me.lblTit.Text = "請輸入商品代號"
        Me.lblTit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nz1
        '
        Me.nz1.BackColor = System.Drawing.Color.Transparent
        Me.nz1.BackgroundImage = My.Resources.Resources.black_icon2
        Me.nz1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nz1.FlatAppearance.BorderSize = 0
        Me.nz1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nz1.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nz1.ForeColor = System.Drawing.Color.Black
        Me.nz1.Location = New System.Drawing.Point(469, 286)
        Me.nz1.Name = "nz1"
        Me.nz1.Size = New System.Drawing.Size(70, 70)
        Me.nz1.TabIndex = 133
        Me.nz1.Text = "-"
        Me.nz1.UseVisualStyleBackColor = False
        '
        'nz2
        '
        Me.nz2.BackColor = System.Drawing.Color.Transparent
        Me.nz2.BackgroundImage = My.Resources.Resources.black_icon2
        Me.nz2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nz2.FlatAppearance.BorderSize = 0
        Me.nz2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.nz2.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nz2.ForeColor = System.Drawing.Color.Black
        Me.nz2.Location = New System.Drawing.Point(469, 362)
        Me.nz2.Name = "nz2"
        Me.nz2.Size = New System.Drawing.Size(70, 70)
        Me.nz2.TabIndex = 134
        Me.nz2.Text = "_"
        Me.nz2.UseVisualStyleBackColor = False
        '
        'frmkeyboard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.bg1
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(864, 484)
        Me.ControlBox = False
        Me.Controls.Add(Me.nz2)
        Me.Controls.Add(Me.nz1)
        Me.Controls.Add(Me.lblTit)
        Me.Controls.Add(Me.nZ)
        Me.Controls.Add(Me.nY)
        Me.Controls.Add(Me.nX)
        Me.Controls.Add(Me.nW)
        Me.Controls.Add(Me.nV)
        Me.Controls.Add(Me.nU)
        Me.Controls.Add(Me.nT)
        Me.Controls.Add(Me.nS)
        Me.Controls.Add(Me.nR)
        Me.Controls.Add(Me.nQ)
        Me.Controls.Add(Me.nP)
        Me.Controls.Add(Me.nO)
        Me.Controls.Add(Me.nN)
        Me.Controls.Add(Me.nM)
        Me.Controls.Add(Me.nL)
        Me.Controls.Add(Me.nB)
        Me.Controls.Add(Me.nH)
        Me.Controls.Add(Me.nG)
        Me.Controls.Add(Me.nF)
        Me.Controls.Add(Me.nI)
        Me.Controls.Add(Me.nA)
        Me.Controls.Add(Me.nE)
        Me.Controls.Add(Me.nC)
        Me.Controls.Add(Me.nD)
        Me.Controls.Add(Me.nJ)
        Me.Controls.Add(Me.nK)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.CmdCl)
        Me.Controls.Add(Me.cmdC)
        Me.Controls.Add(Me.Button0)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.TextBox1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmkeyboard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "商品代號輸入"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents CmdCl As System.Windows.Forms.Button
    Friend WithEvents cmdC As System.Windows.Forms.Button
    Friend WithEvents Button0 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents nZ As System.Windows.Forms.Button
    Friend WithEvents nY As System.Windows.Forms.Button
    Friend WithEvents nX As System.Windows.Forms.Button
    Friend WithEvents nW As System.Windows.Forms.Button
    Friend WithEvents nV As System.Windows.Forms.Button
    Friend WithEvents nU As System.Windows.Forms.Button
    Friend WithEvents nT As System.Windows.Forms.Button
    Friend WithEvents nS As System.Windows.Forms.Button
    Friend WithEvents nR As System.Windows.Forms.Button
    Friend WithEvents nQ As System.Windows.Forms.Button
    Friend WithEvents nP As System.Windows.Forms.Button
    Friend WithEvents nO As System.Windows.Forms.Button
    Friend WithEvents nN As System.Windows.Forms.Button
    Friend WithEvents nM As System.Windows.Forms.Button
    Friend WithEvents nL As System.Windows.Forms.Button
    Friend WithEvents nB As System.Windows.Forms.Button
    Friend WithEvents nH As System.Windows.Forms.Button
    Friend WithEvents nG As System.Windows.Forms.Button
    Friend WithEvents nF As System.Windows.Forms.Button
    Friend WithEvents nI As System.Windows.Forms.Button
    Friend WithEvents nA As System.Windows.Forms.Button
    Friend WithEvents nE As System.Windows.Forms.Button
    Friend WithEvents nC As System.Windows.Forms.Button
    Friend WithEvents nD As System.Windows.Forms.Button
    Friend WithEvents nJ As System.Windows.Forms.Button
    Friend WithEvents nK As System.Windows.Forms.Button
    Friend WithEvents lblTit As System.Windows.Forms.Label
    Friend WithEvents nz1 As System.Windows.Forms.Button
    Friend WithEvents nz2 As System.Windows.Forms.Button
End Class
