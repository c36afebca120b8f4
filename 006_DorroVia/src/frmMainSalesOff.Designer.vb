<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainSalesOff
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

    '注意: 以下為 Windows Form 設計工具所需的程式
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonS3 = New System.Windows.Forms.RadioButton()
        Me.ButtonS2 = New System.Windows.Forms.RadioButton()
        Me.ButtonS1 = New System.Windows.Forms.RadioButton()
        Me.PanelS3 = New System.Windows.Forms.Panel()
        Me.PictureBoxGL1 = New System.Windows.Forms.PictureBox()
        Me.btnOther = New System.Windows.Forms.Button()
        Me.btnPHrase = New System.Windows.Forms.Button()
        Me.PanelS1 = New System.Windows.Forms.Panel()
        Me.ComboC52 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.panCard = New System.Windows.Forms.Panel()
        Me.btnCard = New System.Windows.Forms.Button()
        Me.panPrice = New System.Windows.Forms.Panel()
        Me.ComboC29 = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.PanelS2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.panItemSet = New System.Windows.Forms.Panel()
        Me.ComboC113 = New System.Windows.Forms.ComboBox()
        Me.LabelC113 = New System.Windows.Forms.Label()
        Me.btnItemSet = New System.Windows.Forms.Button()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonS4 = New System.Windows.Forms.RadioButton()
        Me.PanelS4 = New System.Windows.Forms.Panel()
        CType(Me.PictureBoxGL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelS1.SuspendLayout()
        Me.panCard.SuspendLayout()
        Me.panPrice.SuspendLayout()
        Me.PanelS2.SuspendLayout()
        Me.panItemSet.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonClose
        '
        Me.ButtonClose.BackColor = System.Drawing.Color.Transparent
        Me.ButtonClose.BackgroundImage = Global.DorroVia.My.Resources.Resources.gray_icon
        Me.ButtonClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonClose.FlatAppearance.BorderSize = 0
        Me.ButtonClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonClose.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.ForeColor = System.Drawing.Color.Black
        Me.ButtonClose.Location = New System.Drawing.Point(877, 6)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(125, 60)
        Me.ButtonClose.TabIndex = 900
        Me.ButtonClose.Tag = ""
        Me.ButtonClose.Text = "儲存關閉"
        Me.ButtonClose.UseVisualStyleBackColor = False
        '
        'ButtonS3
        '
        Me.ButtonS3.Appearance = System.Windows.Forms.Appearance.Button
        Me.ButtonS3.AutoSize = True
        Me.ButtonS3.BackColor = System.Drawing.Color.Transparent
        Me.ButtonS3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonS3.ForeColor = System.Drawing.Color.Black
        Me.ButtonS3.Location = New System.Drawing.Point(12, 546)
        Me.ButtonS3.Name = "ButtonS3"
        Me.ButtonS3.Size = New System.Drawing.Size(70, 29)
        Me.ButtonS3.TabIndex = 416
        Me.ButtonS3.TabStop = True
        Me.ButtonS3.Text = "無使用"
        Me.ButtonS3.UseVisualStyleBackColor = False
        Me.ButtonS3.Visible = False
        '
        'ButtonS2
        '
        Me.ButtonS2.Appearance = System.Windows.Forms.Appearance.Button
        Me.ButtonS2.AutoSize = True
        Me.ButtonS2.BackColor = System.Drawing.Color.Transparent
        Me.ButtonS2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonS2.ForeColor = System.Drawing.Color.Black
        Me.ButtonS2.Location = New System.Drawing.Point(12, 213)
        Me.ButtonS2.Name = "ButtonS2"
        Me.ButtonS2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonS2.Size = New System.Drawing.Size(104, 29)
        Me.ButtonS2.TabIndex = 415
        Me.ButtonS2.TabStop = True
        Me.ButtonS2.Text = "依商品折扣"
        Me.ButtonS2.UseVisualStyleBackColor = False
        '
        'ButtonS1
        '
        Me.ButtonS1.Appearance = System.Windows.Forms.Appearance.Button
        Me.ButtonS1.AutoSize = True
        Me.ButtonS1.BackColor = System.Drawing.Color.Transparent
        Me.ButtonS1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonS1.ForeColor = System.Drawing.Color.Black
        Me.ButtonS1.Location = New System.Drawing.Point(12, 37)
        Me.ButtonS1.Name = "ButtonS1"
        Me.ButtonS1.Size = New System.Drawing.Size(104, 29)
        Me.ButtonS1.TabIndex = 414
        Me.ButtonS1.TabStop = True
        Me.ButtonS1.Text = "依顧客折扣"
        Me.ButtonS1.UseVisualStyleBackColor = False
        '
        'PanelS3
        '
        Me.PanelS3.BackColor = System.Drawing.Color.Transparent
        Me.PanelS3.Location = New System.Drawing.Point(12, 581)
        Me.PanelS3.Name = "PanelS3"
        Me.PanelS3.Size = New System.Drawing.Size(507, 53)
        Me.PanelS3.TabIndex = 412
        '
        'PictureBoxGL1
        '
        Me.PictureBoxGL1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxGL1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxGL1.ErrorImage = Nothing
        Me.PictureBoxGL1.Image = Global.DorroVia.My.Resources.Resources._4_Arrow_right
        Me.PictureBoxGL1.Location = New System.Drawing.Point(235, 21)
        Me.PictureBoxGL1.Name = "PictureBoxGL1"
        Me.PictureBoxGL1.Size = New System.Drawing.Size(16, 25)
        Me.PictureBoxGL1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxGL1.TabIndex = 419
        Me.PictureBoxGL1.TabStop = False
        '
        'btnOther
        '
        Me.btnOther.BackColor = System.Drawing.Color.Transparent
        Me.btnOther.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.btnOther.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOther.FlatAppearance.BorderSize = 0
        Me.btnOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOther.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOther.ForeColor = System.Drawing.Color.Black
        Me.btnOther.Location = New System.Drawing.Point(287, 3)
        Me.btnOther.Name = "btnOther"
        Me.btnOther.Size = New System.Drawing.Size(178, 60)
        Me.btnOther.TabIndex = 418
        Me.btnOther.Tag = ""
        Me.btnOther.Text = "折扣設定"
        Me.btnOther.UseVisualStyleBackColor = False
        '
        'btnPHrase
        '
        Me.btnPHrase.BackColor = System.Drawing.Color.Transparent
        Me.btnPHrase.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.btnPHrase.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPHrase.FlatAppearance.BorderSize = 0
        Me.btnPHrase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPHrase.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPHrase.ForeColor = System.Drawing.Color.Black
        Me.btnPHrase.Location = New System.Drawing.Point(12, 3)
        Me.btnPHrase.Name = "btnPHrase"
        Me.btnPHrase.Size = New System.Drawing.Size(178, 60)
        Me.btnPHrase.TabIndex = 418
        Me.btnPHrase.Tag = ""
        Me.btnPHrase.Text = "身份類別設定"
        Me.btnPHrase.UseVisualStyleBackColor = False
        '
        'PanelS1
        '
        Me.PanelS1.BackColor = System.Drawing.Color.Transparent
        Me.PanelS1.Controls.Add(Me.ComboC52)
        Me.PanelS1.Controls.Add(Me.Label6)
        Me.PanelS1.Controls.Add(Me.panCard)
        Me.PanelS1.Controls.Add(Me.panPrice)
        Me.PanelS1.Location = New System.Drawing.Point(12, 69)
        Me.PanelS1.Name = "PanelS1"
        Me.PanelS1.Size = New System.Drawing.Size(668, 138)
        Me.PanelS1.TabIndex = 411
        '
        'ComboC52
        '
        Me.ComboC52.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC52.FormattingEnabled = True
        Me.ComboC52.Location = New System.Drawing.Point(95, 19)
        Me.ComboC52.MaxDropDownItems = 9
        Me.ComboC52.MaxLength = 10
        Me.ComboC52.Name = "ComboC52"
        Me.ComboC52.Size = New System.Drawing.Size(231, 24)
        Me.ComboC52.TabIndex = 902
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(17, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 19)
        Me.Label6.TabIndex = 901
        Me.Label6.Text = "折扣類型"
        '
        'panCard
        '
        Me.panCard.Controls.Add(Me.btnCard)
        Me.panCard.Location = New System.Drawing.Point(26, 57)
        Me.panCard.Name = "panCard"
        Me.panCard.Size = New System.Drawing.Size(306, 70)
        Me.panCard.TabIndex = 904
        Me.panCard.Visible = False
        '
        'btnCard
        '
        Me.btnCard.BackColor = System.Drawing.Color.Transparent
        Me.btnCard.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.btnCard.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCard.FlatAppearance.BorderSize = 0
        Me.btnCard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCard.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCard.ForeColor = System.Drawing.Color.Black
        Me.btnCard.Location = New System.Drawing.Point(4, 7)
        Me.btnCard.Name = "btnCard"
        Me.btnCard.Size = New System.Drawing.Size(178, 60)
        Me.btnCard.TabIndex = 417
        Me.btnCard.Tag = ""
        Me.btnCard.Text = "持卡折扣設定"
        Me.btnCard.UseVisualStyleBackColor = False
        '
        'panPrice
        '
        Me.panPrice.Controls.Add(Me.btnOther)
        Me.panPrice.Controls.Add(Me.PictureBoxGL1)
        Me.panPrice.Controls.Add(Me.btnPHrase)
        Me.panPrice.Location = New System.Drawing.Point(14, 61)
        Me.panPrice.Name = "panPrice"
        Me.panPrice.Size = New System.Drawing.Size(501, 66)
        Me.panPrice.TabIndex = 905
        Me.panPrice.Visible = False
        '
        'ComboC29
        '
        Me.ComboC29.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC29.FormattingEnabled = True
        Me.ComboC29.Location = New System.Drawing.Point(93, 11)
        Me.ComboC29.Name = "ComboC29"
        Me.ComboC29.Size = New System.Drawing.Size(134, 24)
        Me.ComboC29.TabIndex = 904
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label45.Location = New System.Drawing.Point(11, 8)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(77, 27)
        Me.Label45.TabIndex = 905
        Me.Label45.Text = "配對折扣"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelS2
        '
        Me.PanelS2.BackColor = System.Drawing.Color.Transparent
        Me.PanelS2.Controls.Add(Me.Label1)
        Me.PanelS2.Controls.Add(Me.panItemSet)
        Me.PanelS2.Controls.Add(Me.ComboC29)
        Me.PanelS2.Controls.Add(Me.Label45)
        Me.PanelS2.Location = New System.Drawing.Point(12, 248)
        Me.PanelS2.Name = "PanelS2"
        Me.PanelS2.Size = New System.Drawing.Size(896, 215)
        Me.PanelS2.TabIndex = 413
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Location = New System.Drawing.Point(3, 178)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(18, 27)
        Me.Label1.TabIndex = 907
        Me.Label1.Text = "."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panItemSet
        '
        Me.panItemSet.Controls.Add(Me.ComboC113)
        Me.panItemSet.Controls.Add(Me.LabelC113)
        Me.panItemSet.Controls.Add(Me.btnItemSet)
        Me.panItemSet.Location = New System.Drawing.Point(6, 40)
        Me.panItemSet.Name = "panItemSet"
        Me.panItemSet.Size = New System.Drawing.Size(579, 120)
        Me.panItemSet.TabIndex = 909
        Me.panItemSet.Visible = False
        '
        'ComboC113
        '
        Me.ComboC113.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC113.FormattingEnabled = True
        Me.ComboC113.Location = New System.Drawing.Point(86, 6)
        Me.ComboC113.Name = "ComboC113"
        Me.ComboC113.Size = New System.Drawing.Size(238, 24)
        Me.ComboC113.TabIndex = 906
        '
        'LabelC113
        '
        Me.LabelC113.BackColor = System.Drawing.Color.Transparent
        Me.LabelC113.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC113.ForeColor = System.Drawing.Color.Black
        Me.LabelC113.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelC113.Location = New System.Drawing.Point(4, 3)
        Me.LabelC113.Name = "LabelC113"
        Me.LabelC113.Size = New System.Drawing.Size(77, 27)
        Me.LabelC113.TabIndex = 910
        Me.LabelC113.Text = "使用類型"
        Me.LabelC113.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnItemSet
        '
        Me.btnItemSet.BackColor = System.Drawing.Color.Transparent
        Me.btnItemSet.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.btnItemSet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnItemSet.FlatAppearance.BorderSize = 0
        Me.btnItemSet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnItemSet.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnItemSet.ForeColor = System.Drawing.Color.Black
        Me.btnItemSet.Location = New System.Drawing.Point(10, 45)
        Me.btnItemSet.Name = "btnItemSet"
        Me.btnItemSet.Size = New System.Drawing.Size(178, 60)
        Me.btnItemSet.TabIndex = 418
        Me.btnItemSet.Tag = ""
        Me.btnItemSet.Text = "配對折扣管理"
        Me.btnItemSet.UseVisualStyleBackColor = False
        '
        'ButtonS4
        '
        Me.ButtonS4.Appearance = System.Windows.Forms.Appearance.Button
        Me.ButtonS4.AutoSize = True
        Me.ButtonS4.BackColor = System.Drawing.Color.Transparent
        Me.ButtonS4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonS4.ForeColor = System.Drawing.Color.Black
        Me.ButtonS4.Location = New System.Drawing.Point(12, 640)
        Me.ButtonS4.Name = "ButtonS4"
        Me.ButtonS4.Size = New System.Drawing.Size(70, 29)
        Me.ButtonS4.TabIndex = 903
        Me.ButtonS4.TabStop = True
        Me.ButtonS4.Text = "無使用"
        Me.ButtonS4.UseVisualStyleBackColor = False
        Me.ButtonS4.Visible = False
        '
        'PanelS4
        '
        Me.PanelS4.BackColor = System.Drawing.Color.Transparent
        Me.PanelS4.Location = New System.Drawing.Point(13, 672)
        Me.PanelS4.Name = "PanelS4"
        Me.PanelS4.Size = New System.Drawing.Size(506, 40)
        Me.PanelS4.TabIndex = 902
        Me.PanelS4.Visible = False
        '
        'frmMainSalesOff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.DorroVia.My.Resources.Resources.Ez_Invtry
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1014, 736)
        Me.Controls.Add(Me.ButtonS4)
        Me.Controls.Add(Me.PanelS4)
        Me.Controls.Add(Me.ButtonS3)
        Me.Controls.Add(Me.ButtonS2)
        Me.Controls.Add(Me.ButtonS1)
        Me.Controls.Add(Me.PanelS3)
        Me.Controls.Add(Me.PanelS1)
        Me.Controls.Add(Me.PanelS2)
        Me.Controls.Add(Me.ButtonClose)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMainSalesOff"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "折扣設定"
        CType(Me.PictureBoxGL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelS1.ResumeLayout(False)
        Me.panCard.ResumeLayout(False)
        Me.panPrice.ResumeLayout(False)
        Me.PanelS2.ResumeLayout(False)
        Me.panItemSet.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ButtonS3 As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonS2 As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonS1 As System.Windows.Forms.RadioButton
    Friend WithEvents PanelS3 As System.Windows.Forms.Panel
    Friend WithEvents PanelS1 As System.Windows.Forms.Panel
    Friend WithEvents PanelS2 As System.Windows.Forms.Panel
    Friend WithEvents btnCard As System.Windows.Forms.Button
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents btnOther As System.Windows.Forms.Button
    Friend WithEvents btnPHrase As System.Windows.Forms.Button
    Friend WithEvents PictureBoxGL1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboC52 As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonS4 As System.Windows.Forms.RadioButton
    Friend WithEvents PanelS4 As System.Windows.Forms.Panel
    Friend WithEvents btnItemSet As System.Windows.Forms.Button
    Friend WithEvents ComboC29 As System.Windows.Forms.ComboBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents panPrice As System.Windows.Forms.Panel
    Friend WithEvents panCard As System.Windows.Forms.Panel
    Friend WithEvents panItemSet As System.Windows.Forms.Panel
    Friend WithEvents ComboC113 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelC113 As System.Windows.Forms.Label
End Class
