<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainprnSender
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
        Me.ButtonS3 = New System.Windows.Forms.RadioButton()
        Me.ButtonS2 = New System.Windows.Forms.RadioButton()
        Me.ButtonS1 = New System.Windows.Forms.RadioButton()
        Me.PanelS3 = New System.Windows.Forms.Panel()
        Me.PanelS1 = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.AA03 = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btnExcel = New System.Windows.Forms.Button()
        Me.btnAddress = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.PanelS2 = New System.Windows.Forms.Panel()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.panExcel = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnB1 = New System.Windows.Forms.Button()
        Me.txtC87 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Combo15 = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Combo14 = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Combo13 = New System.Windows.Forms.ComboBox()
        Me.Combo12 = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Combo11 = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Combo10 = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Combo9 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Combo8 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Combo5 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Combo7 = New System.Windows.Forms.ComboBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.btnOut = New System.Windows.Forms.Button()
        Me.ComboC99 = New System.Windows.Forms.ComboBox()
        Me.lblcount = New System.Windows.Forms.Label()
        Me.Combo6 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Combo4 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Combo3 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblexcel = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolSet = New System.Windows.Forms.ToolStripMenuItem()
        Me.平台貨運單設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.panOut1 = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ComboC306 = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ComboC265 = New System.Windows.Forms.ComboBox()
        Me.ComboC266 = New System.Windows.Forms.ComboBox()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.PanelS1.SuspendLayout()
        Me.panExcel.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.panOut1.SuspendLayout()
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
        Me.ButtonClose.Location = New System.Drawing.Point(864, 51)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(125, 60)
        Me.ButtonClose.TabIndex = 900
        Me.ButtonClose.Tag = ""
        Me.ButtonClose.Text = "關閉"
        Me.ButtonClose.UseVisualStyleBackColor = False
        '
        'ButtonS3
        '
        Me.ButtonS3.Appearance = System.Windows.Forms.Appearance.Button
        Me.ButtonS3.AutoSize = True
        Me.ButtonS3.BackColor = System.Drawing.Color.Transparent
        Me.ButtonS3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonS3.ForeColor = System.Drawing.Color.Black
        Me.ButtonS3.Location = New System.Drawing.Point(27, 505)
        Me.ButtonS3.Name = "ButtonS3"
        Me.ButtonS3.Size = New System.Drawing.Size(70, 29)
        Me.ButtonS3.TabIndex = 416
        Me.ButtonS3.TabStop = True
        Me.ButtonS3.Text = "服務類"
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
        Me.ButtonS2.Location = New System.Drawing.Point(28, 386)
        Me.ButtonS2.Name = "ButtonS2"
        Me.ButtonS2.Size = New System.Drawing.Size(70, 29)
        Me.ButtonS2.TabIndex = 415
        Me.ButtonS2.TabStop = True
        Me.ButtonS2.Text = "銷貨類"
        Me.ButtonS2.UseVisualStyleBackColor = False
        Me.ButtonS2.Visible = False
        '
        'ButtonS1
        '
        Me.ButtonS1.Appearance = System.Windows.Forms.Appearance.Button
        Me.ButtonS1.AutoSize = True
        Me.ButtonS1.BackColor = System.Drawing.Color.Transparent
        Me.ButtonS1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonS1.ForeColor = System.Drawing.Color.Black
        Me.ButtonS1.Location = New System.Drawing.Point(12, 83)
        Me.ButtonS1.Name = "ButtonS1"
        Me.ButtonS1.Size = New System.Drawing.Size(70, 29)
        Me.ButtonS1.TabIndex = 414
        Me.ButtonS1.TabStop = True
        Me.ButtonS1.Text = "常用類"
        Me.ButtonS1.UseVisualStyleBackColor = False
        '
        'PanelS3
        '
        Me.PanelS3.BackColor = System.Drawing.Color.Transparent
        Me.PanelS3.Location = New System.Drawing.Point(28, 537)
        Me.PanelS3.Name = "PanelS3"
        Me.PanelS3.Size = New System.Drawing.Size(375, 67)
        Me.PanelS3.TabIndex = 412
        '
        'PanelS1
        '
        Me.PanelS1.BackColor = System.Drawing.Color.Transparent
        Me.PanelS1.Controls.Add(Me.Label23)
        Me.PanelS1.Controls.Add(Me.Button11)
        Me.PanelS1.Controls.Add(Me.Label20)
        Me.PanelS1.Controls.Add(Me.Label19)
        Me.PanelS1.Controls.Add(Me.Button9)
        Me.PanelS1.Controls.Add(Me.AA03)
        Me.PanelS1.Controls.Add(Me.Button7)
        Me.PanelS1.Controls.Add(Me.Button5)
        Me.PanelS1.Controls.Add(Me.Button4)
        Me.PanelS1.Controls.Add(Me.Button3)
        Me.PanelS1.Controls.Add(Me.Button2)
        Me.PanelS1.Controls.Add(Me.btnExcel)
        Me.PanelS1.Controls.Add(Me.btnAddress)
        Me.PanelS1.Controls.Add(Me.Button6)
        Me.PanelS1.Location = New System.Drawing.Point(12, 115)
        Me.PanelS1.Name = "PanelS1"
        Me.PanelS1.Size = New System.Drawing.Size(990, 283)
        Me.PanelS1.TabIndex = 411
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label23.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label23.Location = New System.Drawing.Point(221, 236)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(173, 43)
        Me.Label23.TabIndex = 938
        Me.Label23.Text = "PS,蝦皮嘉里大榮不可使用"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.Transparent
        Me.Button11.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.Button11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button11.FlatAppearance.BorderSize = 0
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.ForeColor = System.Drawing.Color.Black
        Me.Button11.Location = New System.Drawing.Point(221, 165)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(178, 68)
        Me.Button11.TabIndex = 937
        Me.Button11.Tag = ""
        Me.Button11.Text = "嘉里大榮"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label20.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label20.Location = New System.Drawing.Point(656, 164)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(173, 68)
        Me.Label20.TabIndex = 936
        Me.Label20.Text = "PS,露天全家取貨目前無法列印，其餘正常"
        Me.Label20.Visible = False
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label19.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label19.Location = New System.Drawing.Point(437, 165)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(173, 43)
        Me.Label19.TabIndex = 935
        Me.Label19.Text = "PS,露天全家取貨目前無法列印，其餘正常"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label19.Visible = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.Transparent
        Me.Button9.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.Button9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button9.FlatAppearance.BorderSize = 0
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.Color.Black
        Me.Button9.Location = New System.Drawing.Point(651, 91)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(178, 68)
        Me.Button9.TabIndex = 934
        Me.Button9.Tag = ""
        Me.Button9.Text = "蝦皮,露天,雅虎" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(超取不區分列印)"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'AA03
        '
        Me.AA03.AutoSize = True
        Me.AA03.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AA03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AA03.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AA03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AA03.Location = New System.Drawing.Point(838, 17)
        Me.AA03.Name = "AA03"
        Me.AA03.Size = New System.Drawing.Size(152, 34)
        Me.AA03.TabIndex = 932
        Me.AA03.Text = "請稍後......"
        Me.AA03.Visible = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Transparent
        Me.Button7.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.Location = New System.Drawing.Point(221, 91)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(178, 68)
        Me.Button7.TabIndex = 426
        Me.Button7.Tag = ""
        Me.Button7.Text = "雅虎拍賣(超商取貨)"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(432, 91)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(178, 68)
        Me.Button5.TabIndex = 424
        Me.Button5.Tag = ""
        Me.Button5.Text = "露天(超商取貨)"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(18, 91)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(178, 68)
        Me.Button4.TabIndex = 423
        Me.Button4.Tag = ""
        Me.Button4.Text = "蝦皮(7-11、萊爾富)"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(221, 17)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(178, 68)
        Me.Button3.TabIndex = 422
        Me.Button3.Tag = ""
        Me.Button3.Text = "單一格式匯出"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(651, 17)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(178, 68)
        Me.Button2.TabIndex = 421
        Me.Button2.Tag = ""
        Me.Button2.Text = "自訂 Excel 匯出"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'btnExcel
        '
        Me.btnExcel.BackColor = System.Drawing.Color.Transparent
        Me.btnExcel.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.btnExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExcel.FlatAppearance.BorderSize = 0
        Me.btnExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExcel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcel.ForeColor = System.Drawing.Color.Black
        Me.btnExcel.Location = New System.Drawing.Point(432, 17)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(178, 68)
        Me.btnExcel.TabIndex = 420
        Me.btnExcel.Tag = ""
        Me.btnExcel.Text = "單一格式匯出"
        Me.btnExcel.UseVisualStyleBackColor = False
        '
        'btnAddress
        '
        Me.btnAddress.BackColor = System.Drawing.Color.Transparent
        Me.btnAddress.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.btnAddress.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAddress.FlatAppearance.BorderSize = 0
        Me.btnAddress.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddress.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddress.ForeColor = System.Drawing.Color.Black
        Me.btnAddress.Location = New System.Drawing.Point(19, 17)
        Me.btnAddress.Name = "btnAddress"
        Me.btnAddress.Size = New System.Drawing.Size(178, 68)
        Me.btnAddress.TabIndex = 419
        Me.btnAddress.Tag = ""
        Me.btnAddress.Text = "地址條(含單據條碼)"
        Me.btnAddress.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(19, 165)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(178, 68)
        Me.Button6.TabIndex = 933
        Me.Button6.Tag = ""
        Me.Button6.Text = "7-11(店到店取貨)"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'PanelS2
        '
        Me.PanelS2.BackColor = System.Drawing.Color.Transparent
        Me.PanelS2.Location = New System.Drawing.Point(28, 421)
        Me.PanelS2.Name = "PanelS2"
        Me.PanelS2.Size = New System.Drawing.Size(653, 78)
        Me.PanelS2.TabIndex = 413
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'panExcel
        '
        Me.panExcel.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.panExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panExcel.Controls.Add(Me.Button1)
        Me.panExcel.Controls.Add(Me.GroupBox1)
        Me.panExcel.Controls.Add(Me.GroupBox2)
        Me.panExcel.Controls.Add(Me.lblexcel)
        Me.panExcel.Location = New System.Drawing.Point(233, 403)
        Me.panExcel.Name = "panExcel"
        Me.panExcel.Size = New System.Drawing.Size(577, 514)
        Me.panExcel.TabIndex = 902
        Me.panExcel.Visible = False
        '
        'Button1
        '
        Me.Button1.BackgroundImage = Global.DorroVia.My.Resources.Resources.gray_icon
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(511, 25)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(53, 40)
        Me.Button1.TabIndex = 926
        Me.Button1.Text = "X"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.btnB1)
        Me.GroupBox1.Controls.Add(Me.txtC87)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 63)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(556, 64)
        Me.GroupBox1.TabIndex = 927
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "第一步 → 選擇匯出檔案"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(0, 67)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(98, 19)
        Me.Label10.TabIndex = 924
        Me.Label10.Text = "匯出至Excel"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnB1
        '
        Me.btnB1.Location = New System.Drawing.Point(451, 18)
        Me.btnB1.Name = "btnB1"
        Me.btnB1.Size = New System.Drawing.Size(94, 32)
        Me.btnB1.TabIndex = 925
        Me.btnB1.Text = "選擇檔案"
        Me.btnB1.UseVisualStyleBackColor = True
        '
        'txtC87
        '
        Me.txtC87.AutoSize = True
        Me.txtC87.BackColor = System.Drawing.Color.Transparent
        Me.txtC87.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC87.ForeColor = System.Drawing.Color.DarkBlue
        Me.txtC87.Location = New System.Drawing.Point(104, 68)
        Me.txtC87.Name = "txtC87"
        Me.txtC87.Size = New System.Drawing.Size(120, 16)
        Me.txtC87.TabIndex = 926
        Me.txtC87.Text = "請選擇匯出檔案"
        Me.txtC87.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Combo15)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.Combo14)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.Combo13)
        Me.GroupBox2.Controls.Add(Me.Combo12)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Combo11)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Combo10)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Combo9)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Combo8)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Combo5)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Combo7)
        Me.GroupBox2.Controls.Add(Me.ProgressBar1)
        Me.GroupBox2.Controls.Add(Me.btnOut)
        Me.GroupBox2.Controls.Add(Me.ComboC99)
        Me.GroupBox2.Controls.Add(Me.lblcount)
        Me.GroupBox2.Controls.Add(Me.Combo6)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Combo4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Combo3)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Combo2)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Combo1)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 133)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(556, 381)
        Me.GroupBox2.TabIndex = 924
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "第二步 → 設定匯出格式"
        '
        'Combo15
        '
        Me.Combo15.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo15.FormattingEnabled = True
        Me.Combo15.Location = New System.Drawing.Point(114, 280)
        Me.Combo15.Name = "Combo15"
        Me.Combo15.Size = New System.Drawing.Size(90, 26)
        Me.Combo15.TabIndex = 939
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(13, 284)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(98, 18)
        Me.Label22.TabIndex = 938
        Me.Label22.Text = "訂購人手機"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Combo14
        '
        Me.Combo14.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo14.FormattingEnabled = True
        Me.Combo14.Location = New System.Drawing.Point(356, 249)
        Me.Combo14.Name = "Combo14"
        Me.Combo14.Size = New System.Drawing.Size(90, 26)
        Me.Combo14.TabIndex = 937
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(277, 253)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(76, 18)
        Me.Label21.TabIndex = 936
        Me.Label21.Text = "訂購人"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Combo13
        '
        Me.Combo13.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo13.FormattingEnabled = True
        Me.Combo13.Location = New System.Drawing.Point(356, 217)
        Me.Combo13.Name = "Combo13"
        Me.Combo13.Size = New System.Drawing.Size(90, 26)
        Me.Combo13.TabIndex = 935
        '
        'Combo12
        '
        Me.Combo12.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo12.FormattingEnabled = True
        Me.Combo12.Location = New System.Drawing.Point(356, 186)
        Me.Combo12.Name = "Combo12"
        Me.Combo12.Size = New System.Drawing.Size(90, 26)
        Me.Combo12.TabIndex = 934
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(265, 221)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 18)
        Me.Label16.TabIndex = 933
        Me.Label16.Text = "物流備註二"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(265, 189)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(88, 18)
        Me.Label15.TabIndex = 932
        Me.Label15.Text = "物流備註一"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Combo11
        '
        Me.Combo11.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo11.FormattingEnabled = True
        Me.Combo11.Location = New System.Drawing.Point(356, 155)
        Me.Combo11.Name = "Combo11"
        Me.Combo11.Size = New System.Drawing.Size(90, 26)
        Me.Combo11.TabIndex = 931
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(265, 159)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(88, 18)
        Me.Label14.TabIndex = 930
        Me.Label14.Text = "預計到貨日"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Combo10
        '
        Me.Combo10.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo10.FormattingEnabled = True
        Me.Combo10.Location = New System.Drawing.Point(356, 124)
        Me.Combo10.Name = "Combo10"
        Me.Combo10.Size = New System.Drawing.Size(90, 26)
        Me.Combo10.TabIndex = 929
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(277, 128)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(76, 18)
        Me.Label13.TabIndex = 928
        Me.Label13.Text = "出貨日"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Combo9
        '
        Me.Combo9.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo9.FormattingEnabled = True
        Me.Combo9.Location = New System.Drawing.Point(356, 93)
        Me.Combo9.Name = "Combo9"
        Me.Combo9.Size = New System.Drawing.Size(90, 26)
        Me.Combo9.TabIndex = 927
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(277, 97)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(76, 18)
        Me.Label12.TabIndex = 926
        Me.Label12.Text = "訂單金額"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Combo8
        '
        Me.Combo8.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo8.FormattingEnabled = True
        Me.Combo8.Location = New System.Drawing.Point(356, 63)
        Me.Combo8.Name = "Combo8"
        Me.Combo8.Size = New System.Drawing.Size(90, 26)
        Me.Combo8.TabIndex = 925
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(32, 159)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 18)
        Me.Label11.TabIndex = 924
        Me.Label11.Text = "收件手機"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Combo5
        '
        Me.Combo5.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo5.FormattingEnabled = True
        Me.Combo5.Location = New System.Drawing.Point(114, 186)
        Me.Combo5.Name = "Combo5"
        Me.Combo5.Size = New System.Drawing.Size(90, 26)
        Me.Combo5.TabIndex = 919
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(58, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 19)
        Me.Label1.TabIndex = 905
        Me.Label1.Text = "從第"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(183, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(147, 19)
        Me.Label2.TabIndex = 906
        Me.Label2.Text = "橫列開始匯出"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Combo7
        '
        Me.Combo7.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo7.FormattingEnabled = True
        Me.Combo7.Location = New System.Drawing.Point(114, 248)
        Me.Combo7.Name = "Combo7"
        Me.Combo7.Size = New System.Drawing.Size(90, 26)
        Me.Combo7.TabIndex = 921
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(13, 344)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(538, 32)
        Me.ProgressBar1.TabIndex = 903
        '
        'btnOut
        '
        Me.btnOut.BackgroundImage = Global.DorroVia.My.Resources.Resources.blue_icon01
        Me.btnOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOut.FlatAppearance.BorderSize = 0
        Me.btnOut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOut.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOut.ForeColor = System.Drawing.Color.Black
        Me.btnOut.Location = New System.Drawing.Point(458, 310)
        Me.btnOut.Name = "btnOut"
        Me.btnOut.Size = New System.Drawing.Size(87, 32)
        Me.btnOut.TabIndex = 922
        Me.btnOut.Text = "匯出"
        Me.btnOut.UseVisualStyleBackColor = True
        '
        'ComboC99
        '
        Me.ComboC99.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC99.FormattingEnabled = True
        Me.ComboC99.Location = New System.Drawing.Point(113, 29)
        Me.ComboC99.Name = "ComboC99"
        Me.ComboC99.Size = New System.Drawing.Size(63, 26)
        Me.ComboC99.TabIndex = 907
        '
        'lblcount
        '
        Me.lblcount.BackColor = System.Drawing.Color.Transparent
        Me.lblcount.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcount.ForeColor = System.Drawing.Color.DarkRed
        Me.lblcount.Location = New System.Drawing.Point(10, 315)
        Me.lblcount.Name = "lblcount"
        Me.lblcount.Size = New System.Drawing.Size(302, 23)
        Me.lblcount.TabIndex = 904
        Me.lblcount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Combo6
        '
        Me.Combo6.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo6.FormattingEnabled = True
        Me.Combo6.Location = New System.Drawing.Point(114, 217)
        Me.Combo6.Name = "Combo6"
        Me.Combo6.Size = New System.Drawing.Size(90, 26)
        Me.Combo6.TabIndex = 920
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(35, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 18)
        Me.Label3.TabIndex = 908
        Me.Label3.Text = "訂單單號"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(35, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 18)
        Me.Label4.TabIndex = 909
        Me.Label4.Text = "銷售單號"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Combo4
        '
        Me.Combo4.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo4.FormattingEnabled = True
        Me.Combo4.Location = New System.Drawing.Point(114, 155)
        Me.Combo4.Name = "Combo4"
        Me.Combo4.Size = New System.Drawing.Size(90, 26)
        Me.Combo4.TabIndex = 918
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 127)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 18)
        Me.Label5.TabIndex = 910
        Me.Label5.Text = "收件人姓名"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Combo3
        '
        Me.Combo3.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo3.FormattingEnabled = True
        Me.Combo3.Location = New System.Drawing.Point(114, 124)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(90, 26)
        Me.Combo3.TabIndex = 917
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(35, 190)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 18)
        Me.Label6.TabIndex = 911
        Me.Label6.Text = "收件電話"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Combo2
        '
        Me.Combo2.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo2.FormattingEnabled = True
        Me.Combo2.Location = New System.Drawing.Point(114, 93)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(90, 26)
        Me.Combo2.TabIndex = 916
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(35, 221)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 18)
        Me.Label7.TabIndex = 912
        Me.Label7.Text = "郵區"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Combo1
        '
        Me.Combo1.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo1.FormattingEnabled = True
        Me.Combo1.Location = New System.Drawing.Point(114, 63)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(90, 26)
        Me.Combo1.TabIndex = 915
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(35, 252)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 18)
        Me.Label8.TabIndex = 913
        Me.Label8.Text = "收件地址"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(277, 67)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 18)
        Me.Label9.TabIndex = 914
        Me.Label9.Text = "訂單備註"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblexcel
        '
        Me.lblexcel.BackColor = System.Drawing.Color.Transparent
        Me.lblexcel.ForeColor = System.Drawing.Color.Black
        Me.lblexcel.Location = New System.Drawing.Point(15, 29)
        Me.lblexcel.Name = "lblexcel"
        Me.lblexcel.Size = New System.Drawing.Size(129, 19)
        Me.lblexcel.TabIndex = 0
        Me.lblexcel.Text = "收件資料匯出"
        Me.lblexcel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.BackgroundImage = Global.DorroVia.My.Resources.Resources.PageBG002
        Me.MenuStrip1.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.toolSet})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1014, 48)
        Me.MenuStrip1.TabIndex = 903
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.BackgroundImage = Global.DorroVia.My.Resources.Resources.LOGO
        Me.ToolStripLabel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ToolStripLabel1.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(56, 41)
        Me.ToolStripLabel1.Text = "DORROVIA"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.ForeColor = System.Drawing.Color.White
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 44)
        '
        'toolSet
        '
        Me.toolSet.BackColor = System.Drawing.Color.Transparent
        Me.toolSet.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.平台貨運單設定ToolStripMenuItem})
        Me.toolSet.ForeColor = System.Drawing.Color.White
        Me.toolSet.ImageTransparentColor = System.Drawing.Color.White
        Me.toolSet.Name = "toolSet"
        Me.toolSet.Size = New System.Drawing.Size(53, 44)
        Me.toolSet.Text = "設定"
        '
        '平台貨運單設定ToolStripMenuItem
        '
        Me.平台貨運單設定ToolStripMenuItem.Name = "平台貨運單設定ToolStripMenuItem"
        Me.平台貨運單設定ToolStripMenuItem.Size = New System.Drawing.Size(238, 24)
        Me.平台貨運單設定ToolStripMenuItem.Text = "超商取貨列印紙張設定"
        '
        'panOut1
        '
        Me.panOut1.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.panOut1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panOut1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panOut1.Controls.Add(Me.Label18)
        Me.panOut1.Controls.Add(Me.ComboC306)
        Me.panOut1.Controls.Add(Me.Label17)
        Me.panOut1.Controls.Add(Me.ComboC265)
        Me.panOut1.Controls.Add(Me.ComboC266)
        Me.panOut1.Controls.Add(Me.Label108)
        Me.panOut1.Controls.Add(Me.Label107)
        Me.panOut1.Controls.Add(Me.Button8)
        Me.panOut1.Location = New System.Drawing.Point(966, 386)
        Me.panOut1.Name = "panOut1"
        Me.panOut1.Size = New System.Drawing.Size(333, 161)
        Me.panOut1.TabIndex = 931
        Me.panOut1.Visible = False
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label18.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label18.Location = New System.Drawing.Point(88, 13)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(154, 21)
        Me.Label18.TabIndex = 668
        Me.Label18.Text = "目前僅支援蝦皮"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label18.Visible = False
        '
        'ComboC306
        '
        Me.ComboC306.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC306.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC306.FormattingEnabled = True
        Me.ComboC306.Location = New System.Drawing.Point(91, 116)
        Me.ComboC306.Name = "ComboC306"
        Me.ComboC306.Size = New System.Drawing.Size(211, 24)
        Me.ComboC306.TabIndex = 667
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(4, 116)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(88, 21)
        Me.Label17.TabIndex = 666
        Me.Label17.Text = "列印機"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC265
        '
        Me.ComboC265.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC265.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC265.FormattingEnabled = True
        Me.ComboC265.Location = New System.Drawing.Point(91, 78)
        Me.ComboC265.Name = "ComboC265"
        Me.ComboC265.Size = New System.Drawing.Size(211, 24)
        Me.ComboC265.TabIndex = 665
        '
        'ComboC266
        '
        Me.ComboC266.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC266.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC266.FormattingEnabled = True
        Me.ComboC266.Location = New System.Drawing.Point(91, 42)
        Me.ComboC266.Name = "ComboC266"
        Me.ComboC266.Size = New System.Drawing.Size(211, 24)
        Me.ComboC266.TabIndex = 664
        '
        'Label108
        '
        Me.Label108.BackColor = System.Drawing.Color.Transparent
        Me.Label108.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.ForeColor = System.Drawing.Color.Black
        Me.Label108.Location = New System.Drawing.Point(1, 78)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(91, 21)
        Me.Label108.TabIndex = 663
        Me.Label108.Text = "紙張大小"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label107
        '
        Me.Label107.BackColor = System.Drawing.Color.Transparent
        Me.Label107.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.ForeColor = System.Drawing.Color.Black
        Me.Label107.Location = New System.Drawing.Point(-2, 42)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(94, 21)
        Me.Label107.TabIndex = 662
        Me.Label107.Text = "列印模式"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Transparent
        Me.Button8.BackgroundImage = Global.DorroVia.My.Resources.Resources.gray_icon
        Me.Button8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.Color.Black
        Me.Button8.Location = New System.Drawing.Point(280, -1)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(43, 30)
        Me.Button8.TabIndex = 559
        Me.Button8.Text = "X"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.Transparent
        Me.Button10.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.Button10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button10.FlatAppearance.BorderSize = 0
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.ForeColor = System.Drawing.Color.Black
        Me.Button10.Location = New System.Drawing.Point(836, 556)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(178, 68)
        Me.Button10.TabIndex = 937
        Me.Button10.Tag = ""
        Me.Button10.Text = "TEST"
        Me.Button10.UseVisualStyleBackColor = False
        Me.Button10.Visible = False
        '
        'frmMainprnSender
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.DorroVia.My.Resources.Resources.Ez_Invtry1
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1014, 736)
        Me.Controls.Add(Me.panOut1)
        Me.Controls.Add(Me.panExcel)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.PanelS1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.ButtonS1)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonS3)
        Me.Controls.Add(Me.ButtonS2)
        Me.Controls.Add(Me.PanelS3)
        Me.Controls.Add(Me.PanelS2)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMainprnSender"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "物流單列印"
        Me.PanelS1.ResumeLayout(False)
        Me.PanelS1.PerformLayout()
        Me.panExcel.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.panOut1.ResumeLayout(False)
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
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents btnAddress As System.Windows.Forms.Button
    Friend WithEvents btnExcel As System.Windows.Forms.Button
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents panExcel As System.Windows.Forms.Panel
    Friend WithEvents lblexcel As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblcount As System.Windows.Forms.Label
    Friend WithEvents ComboC99 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Combo7 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo6 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo5 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo4 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo3 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnOut As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnB1 As System.Windows.Forms.Button
    Friend WithEvents txtC87 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Combo8 As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Combo11 As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Combo10 As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Combo9 As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Combo13 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo12 As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolSet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 平台貨運單設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panOut1 As System.Windows.Forms.Panel
    Friend WithEvents ComboC265 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboC266 As System.Windows.Forms.ComboBox
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents ComboC306 As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents AA03 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Combo15 As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Combo14 As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
End Class
