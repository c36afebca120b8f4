<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCostFeedbackPrn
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
        Me.PanelC = New System.Windows.Forms.Panel
        Me.lblItem = New System.Windows.Forms.Label
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.LabelTOP = New System.Windows.Forms.Label
        Me.pic39 = New System.Windows.Forms.PictureBox
        Me.ComboPrn = New System.Windows.Forms.ComboBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.ComboC234 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PanelC.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic39, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelC
        '
        Me.PanelC.AutoScroll = True
        Me.PanelC.BackColor = System.Drawing.Color.White
        Me.PanelC.Controls.Add(Me.lblItem)
        Me.PanelC.Controls.Add(Me.picLogo)
        Me.PanelC.Controls.Add(Me.lblTitle)
        Me.PanelC.Controls.Add(Me.LabelTOP)
        Me.PanelC.Controls.Add(Me.pic39)
        Me.PanelC.Location = New System.Drawing.Point(346, 43)
        Me.PanelC.Name = "PanelC"
        Me.PanelC.Size = New System.Drawing.Size(302, 340)
        Me.PanelC.TabIndex = 424
        Me.PanelC.Visible = False
        '
        'lblItem
        '
        Me.lblItem.AutoSize = True
        Me.lblItem.BackColor = System.Drawing.Color.Transparent
        Me.lblItem.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblItem.Location = New System.Drawing.Point(0, 191)
        Me.lblItem.Name = "lblItem"
        Me.lblItem.Size = New System.Drawing.Size(119, 23)
        Me.lblItem.TabIndex = 386
        Me.lblItem.Text = "01234--56789--"
        Me.lblItem.UseCompatibleTextRendering = True
        Me.lblItem.Visible = False
        '
        'picLogo
        '
        Me.picLogo.Location = New System.Drawing.Point(0, 0)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(60, 60)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLogo.TabIndex = 384
        Me.picLogo.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(66, 19)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(60, 24)
        Me.lblTitle.TabIndex = 385
        Me.lblTitle.Text = "折價卷"
        Me.lblTitle.UseCompatibleTextRendering = True
        Me.lblTitle.Visible = False
        '
        'LabelTOP
        '
        Me.LabelTOP.AutoSize = True
        Me.LabelTOP.BackColor = System.Drawing.Color.Transparent
        Me.LabelTOP.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.LabelTOP.Location = New System.Drawing.Point(0, 63)
        Me.LabelTOP.Name = "LabelTOP"
        Me.LabelTOP.Size = New System.Drawing.Size(119, 23)
        Me.LabelTOP.TabIndex = 377
        Me.LabelTOP.Text = "01234--56789--"
        Me.LabelTOP.UseCompatibleTextRendering = True
        Me.LabelTOP.Visible = False
        '
        'pic39
        '
        Me.pic39.ImageLocation = ""
        Me.pic39.Location = New System.Drawing.Point(3, 115)
        Me.pic39.Name = "pic39"
        Me.pic39.Size = New System.Drawing.Size(181, 73)
        Me.pic39.TabIndex = 382
        Me.pic39.TabStop = False
        '
        'ComboPrn
        '
        Me.ComboPrn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPrn.FormattingEnabled = True
        Me.ComboPrn.Location = New System.Drawing.Point(15, 100)
        Me.ComboPrn.Name = "ComboPrn"
        Me.ComboPrn.Size = New System.Drawing.Size(204, 24)
        Me.ComboPrn.TabIndex = 416
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(225, 93)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(89, 36)
        Me.Button1.TabIndex = 415
        Me.Button1.Text = "測試列印"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.BackgroundImage = Global.DorroVia.My.Resources.Resources.gray_icon
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Location = New System.Drawing.Point(278, 5)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(36, 36)
        Me.Button5.TabIndex = 414
        Me.Button5.Text = "X"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(11, 74)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(127, 23)
        Me.Label11.TabIndex = 417
        Me.Label11.Text = "熱感應式列印機"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "列印帳單"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'ComboC234
        '
        Me.ComboC234.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC234.FormattingEnabled = True
        Me.ComboC234.Location = New System.Drawing.Point(15, 47)
        Me.ComboC234.Name = "ComboC234"
        Me.ComboC234.Size = New System.Drawing.Size(204, 24)
        Me.ComboC234.TabIndex = 425
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(11, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 23)
        Me.Label1.TabIndex = 426
        Me.Label1.Text = "熱感應紙張大小"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmCostFeedbackPrn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(326, 148)
        Me.ControlBox = False
        Me.Controls.Add(Me.ComboC234)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboPrn)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.PanelC)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCostFeedbackPrn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "折價卷列印格式"
        Me.PanelC.ResumeLayout(False)
        Me.PanelC.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic39, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelC As System.Windows.Forms.Panel
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents LabelTOP As System.Windows.Forms.Label
    Friend WithEvents pic39 As System.Windows.Forms.PictureBox
    Friend WithEvents ComboPrn As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents lblItem As System.Windows.Forms.Label
    Friend WithEvents ComboC234 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
