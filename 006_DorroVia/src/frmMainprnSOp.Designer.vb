<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainprnSOp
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
        Me.panOut1 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ComboC325 = New System.Windows.Forms.ComboBox()
        Me.ComboC268 = New System.Windows.Forms.ComboBox()
        Me.LabC325 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.ComboC329 = New System.Windows.Forms.ComboBox()
        Me.lblC58 = New System.Windows.Forms.Label()
        Me.LabC329 = New System.Windows.Forms.Label()
        Me.ComboC269 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblC160 = New System.Windows.Forms.Label()
        Me.txtC307 = New System.Windows.Forms.TextBox()
        Me.ComboC273 = New System.Windows.Forms.ComboBox()
        Me.ComboC311 = New System.Windows.Forms.ComboBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboC271 = New System.Windows.Forms.ComboBox()
        Me.ComboC272 = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.LabC272 = New System.Windows.Forms.Label()
        Me.ComboC270 = New System.Windows.Forms.ComboBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Comboc364 = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ComboC363 = New System.Windows.Forms.ComboBox()
        Me.ComboC360 = New System.Windows.Forms.ComboBox()
        Me.LabC360 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ComboC361 = New System.Windows.Forms.ComboBox()
        Me.LinkLabC359 = New System.Windows.Forms.LinkLabel()
        Me.LabC359 = New System.Windows.Forms.Label()
        Me.ComboC359 = New System.Windows.Forms.ComboBox()
        Me.txtC367 = New System.Windows.Forms.TextBox()
        Me.LabC367 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ComboC356 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ComboC355 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboC354 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ComboC353 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboC352 = New System.Windows.Forms.ComboBox()
        Me.ComboC351 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtC366 = New System.Windows.Forms.TextBox()
        Me.ComboC357 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboC358 = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ComboC365 = New System.Windows.Forms.ComboBox()
        Me.Lab365 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.ComboC266 = New System.Windows.Forms.ComboBox()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label265 = New System.Windows.Forms.Label()
        Me.ComboC265 = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.LinkprnTest = New System.Windows.Forms.LinkLabel()
        Me.ComboC306 = New System.Windows.Forms.ComboBox()
        Me.ComboC267 = New System.Windows.Forms.ComboBox()
        Me.Label267 = New System.Windows.Forms.Label()
        Me.LabWarehouse = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.panOut1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'panOut1
        '
        Me.panOut1.BackgroundImage = My.Resources.Resources.bg1
        Me.panOut1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panOut1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panOut1.Controls.Add(Me.TabControl1)
        Me.panOut1.Controls.Add(Me.Button2)
        Me.panOut1.Controls.Add(Me.Button1)
        Me.panOut1.Controls.Add(Me.GroupBox2)
        Me.panOut1.Controls.Add(Me.LabWarehouse)
        Me.panOut1.Controls.Add(Me.GroupBox1)
        Me.panOut1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panOut1.Location = New System.Drawing.Point(0, 0)
        Me.panOut1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.panOut1.Name = "panOut1"
        Me.panOut1.Size = New System.Drawing.Size(492, 636)
        Me.panOut1.TabIndex = 932
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(10, 223)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(463, 406)
        Me.TabControl1.TabIndex = 942
        '
        'TabPage1
        '
        Me.TabPage1.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage1.Controls.Add(Me.ComboC325)
        Me.TabPage1.Controls.Add(Me.ComboC268)
        Me.TabPage1.Controls.Add(Me.LabC325)
        Me.TabPage1.Controls.Add(Me.Label99)
        Me.TabPage1.Controls.Add(Me.ComboC329)
        Me.TabPage1.Controls.Add(Me.lblC58)
        Me.TabPage1.Controls.Add(Me.LabC329)
        Me.TabPage1.Controls.Add(Me.ComboC269)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.lblC160)
        Me.TabPage1.Controls.Add(Me.txtC307)
        Me.TabPage1.Controls.Add(Me.ComboC273)
        Me.TabPage1.Controls.Add(Me.ComboC311)
        Me.TabPage1.Controls.Add(Me.Label89)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.ComboC271)
        Me.TabPage1.Controls.Add(Me.ComboC272)
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.LabC272)
        Me.TabPage1.Controls.Add(Me.ComboC270)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(455, 377)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "出貨單格式設定"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ComboC325
        '
        Me.ComboC325.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC325.FormattingEnabled = True
        Me.ComboC325.Location = New System.Drawing.Point(309, 131)
        Me.ComboC325.Name = "ComboC325"
        Me.ComboC325.Size = New System.Drawing.Size(108, 24)
        Me.ComboC325.TabIndex = 946
        '
        'ComboC268
        '
        Me.ComboC268.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC268.FormattingEnabled = True
        Me.ComboC268.Location = New System.Drawing.Point(91, 11)
        Me.ComboC268.Name = "ComboC268"
        Me.ComboC268.Size = New System.Drawing.Size(127, 24)
        Me.ComboC268.TabIndex = 928
        '
        'LabC325
        '
        Me.LabC325.BackColor = System.Drawing.Color.Transparent
        Me.LabC325.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC325.ForeColor = System.Drawing.Color.Black
        Me.LabC325.Location = New System.Drawing.Point(227, 133)
        Me.LabC325.Name = "LabC325"
        Me.LabC325.Size = New System.Drawing.Size(75, 21)
        Me.LabC325.TabIndex = 947
        Me.LabC325.Text = "維修材料"
        Me.LabC325.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.Transparent
        Me.Label99.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.Black
        Me.Label99.Location = New System.Drawing.Point(5, 11)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(79, 21)
        Me.Label99.TabIndex = 929
        Me.Label99.Text = "表頭"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC329
        '
        Me.ComboC329.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC329.FormattingEnabled = True
        Me.ComboC329.Location = New System.Drawing.Point(91, 103)
        Me.ComboC329.Name = "ComboC329"
        Me.ComboC329.Size = New System.Drawing.Size(127, 24)
        Me.ComboC329.TabIndex = 944
        '
        'lblC58
        '
        Me.lblC58.BackColor = System.Drawing.Color.Transparent
        Me.lblC58.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC58.ForeColor = System.Drawing.Color.Black
        Me.lblC58.Location = New System.Drawing.Point(224, 11)
        Me.lblC58.Name = "lblC58"
        Me.lblC58.Size = New System.Drawing.Size(78, 21)
        Me.lblC58.TabIndex = 930
        Me.lblC58.Text = "金額顯示"
        Me.lblC58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC329
        '
        Me.LabC329.BackColor = System.Drawing.Color.Transparent
        Me.LabC329.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC329.ForeColor = System.Drawing.Color.Black
        Me.LabC329.Location = New System.Drawing.Point(9, 103)
        Me.LabC329.Name = "LabC329"
        Me.LabC329.Size = New System.Drawing.Size(75, 21)
        Me.LabC329.TabIndex = 945
        Me.LabC329.Text = "架位"
        Me.LabC329.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC269
        '
        Me.ComboC269.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC269.FormattingEnabled = True
        Me.ComboC269.Location = New System.Drawing.Point(309, 11)
        Me.ComboC269.Name = "ComboC269"
        Me.ComboC269.Size = New System.Drawing.Size(108, 24)
        Me.ComboC269.TabIndex = 931
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(17, 143)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 21)
        Me.Label2.TabIndex = 943
        Me.Label2.Text = "頁尾加印"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblC160
        '
        Me.lblC160.BackColor = System.Drawing.Color.Transparent
        Me.lblC160.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC160.ForeColor = System.Drawing.Color.Black
        Me.lblC160.Location = New System.Drawing.Point(224, 71)
        Me.lblC160.Name = "lblC160"
        Me.lblC160.Size = New System.Drawing.Size(79, 21)
        Me.lblC160.TabIndex = 935
        Me.lblC160.Text = "組合商品"
        Me.lblC160.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC307
        '
        Me.txtC307.Location = New System.Drawing.Point(15, 165)
        Me.txtC307.MaxLength = 2000
        Me.txtC307.Multiline = True
        Me.txtC307.Name = "txtC307"
        Me.txtC307.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtC307.Size = New System.Drawing.Size(403, 89)
        Me.txtC307.TabIndex = 942
        '
        'ComboC273
        '
        Me.ComboC273.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC273.FormattingEnabled = True
        Me.ComboC273.Location = New System.Drawing.Point(309, 71)
        Me.ComboC273.Name = "ComboC273"
        Me.ComboC273.Size = New System.Drawing.Size(108, 24)
        Me.ComboC273.TabIndex = 934
        '
        'ComboC311
        '
        Me.ComboC311.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC311.FormattingEnabled = True
        Me.ComboC311.Location = New System.Drawing.Point(309, 101)
        Me.ComboC311.Name = "ComboC311"
        Me.ComboC311.Size = New System.Drawing.Size(108, 24)
        Me.ComboC311.TabIndex = 940
        '
        'Label89
        '
        Me.Label89.BackColor = System.Drawing.Color.Transparent
        Me.Label89.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.Color.Black
        Me.Label89.Location = New System.Drawing.Point(5, 73)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(79, 21)
        Me.Label89.TabIndex = 937
        Me.Label89.Text = "明細項次"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(227, 103)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 21)
        Me.Label1.TabIndex = 941
        Me.Label1.Text = "公司資訊"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC271
        '
        Me.ComboC271.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC271.FormattingEnabled = True
        Me.ComboC271.Location = New System.Drawing.Point(91, 71)
        Me.ComboC271.Name = "ComboC271"
        Me.ComboC271.Size = New System.Drawing.Size(127, 24)
        Me.ComboC271.TabIndex = 936
        '
        'ComboC272
        '
        Me.ComboC272.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC272.FormattingEnabled = True
        Me.ComboC272.Location = New System.Drawing.Point(309, 41)
        Me.ComboC272.Name = "ComboC272"
        Me.ComboC272.Size = New System.Drawing.Size(108, 24)
        Me.ComboC272.TabIndex = 938
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(5, 43)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(79, 21)
        Me.Label30.TabIndex = 933
        Me.Label30.Text = "商品顯示"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC272
        '
        Me.LabC272.BackColor = System.Drawing.Color.Transparent
        Me.LabC272.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC272.ForeColor = System.Drawing.Color.Black
        Me.LabC272.Location = New System.Drawing.Point(224, 43)
        Me.LabC272.Name = "LabC272"
        Me.LabC272.Size = New System.Drawing.Size(78, 21)
        Me.LabC272.TabIndex = 939
        Me.LabC272.Text = "商品單位"
        Me.LabC272.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC270
        '
        Me.ComboC270.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC270.FormattingEnabled = True
        Me.ComboC270.Location = New System.Drawing.Point(91, 41)
        Me.ComboC270.Name = "ComboC270"
        Me.ComboC270.Size = New System.Drawing.Size(127, 24)
        Me.ComboC270.TabIndex = 932
        '
        'TabPage2
        '
        Me.TabPage2.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.Comboc364)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.ComboC363)
        Me.TabPage2.Controls.Add(Me.ComboC360)
        Me.TabPage2.Controls.Add(Me.LabC360)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.ComboC361)
        Me.TabPage2.Controls.Add(Me.LinkLabC359)
        Me.TabPage2.Controls.Add(Me.LabC359)
        Me.TabPage2.Controls.Add(Me.ComboC359)
        Me.TabPage2.Controls.Add(Me.txtC367)
        Me.TabPage2.Controls.Add(Me.LabC367)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.ComboC356)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.ComboC355)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.ComboC354)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.ComboC353)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.ComboC352)
        Me.TabPage2.Controls.Add(Me.ComboC351)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.txtC366)
        Me.TabPage2.Controls.Add(Me.ComboC357)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.ComboC358)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(455, 377)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "蝦皮 出貨單格式設定"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(229, 165)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(92, 21)
        Me.Label14.TabIndex = 974
        Me.Label14.Text = "其他費用"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Comboc364
        '
        Me.Comboc364.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboc364.FormattingEnabled = True
        Me.Comboc364.Location = New System.Drawing.Point(327, 165)
        Me.Comboc364.Name = "Comboc364"
        Me.Comboc364.Size = New System.Drawing.Size(107, 24)
        Me.Comboc364.TabIndex = 973
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(14, 165)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(79, 21)
        Me.Label13.TabIndex = 972
        Me.Label13.Text = "商品貨號"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC363
        '
        Me.ComboC363.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC363.FormattingEnabled = True
        Me.ComboC363.Location = New System.Drawing.Point(96, 165)
        Me.ComboC363.Name = "ComboC363"
        Me.ComboC363.Size = New System.Drawing.Size(127, 24)
        Me.ComboC363.TabIndex = 971
        '
        'ComboC360
        '
        Me.ComboC360.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC360.FormattingEnabled = True
        Me.ComboC360.Location = New System.Drawing.Point(327, 43)
        Me.ComboC360.Name = "ComboC360"
        Me.ComboC360.Size = New System.Drawing.Size(108, 24)
        Me.ComboC360.TabIndex = 969
        '
        'LabC360
        '
        Me.LabC360.BackColor = System.Drawing.Color.Transparent
        Me.LabC360.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC360.ForeColor = System.Drawing.Color.Black
        Me.LabC360.Location = New System.Drawing.Point(242, 43)
        Me.LabC360.Name = "LabC360"
        Me.LabC360.Size = New System.Drawing.Size(78, 21)
        Me.LabC360.TabIndex = 970
        Me.LabC360.Text = "商品單位"
        Me.LabC360.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(14, 135)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(79, 21)
        Me.Label12.TabIndex = 968
        Me.Label12.Text = "商品規格"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC361
        '
        Me.ComboC361.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC361.FormattingEnabled = True
        Me.ComboC361.Location = New System.Drawing.Point(96, 135)
        Me.ComboC361.Name = "ComboC361"
        Me.ComboC361.Size = New System.Drawing.Size(127, 24)
        Me.ComboC361.TabIndex = 967
        '
        'LinkLabC359
        '
        Me.LinkLabC359.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabC359.ForeColor = System.Drawing.Color.Black
        Me.LinkLabC359.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabC359.Location = New System.Drawing.Point(13, 233)
        Me.LinkLabC359.Name = "LinkLabC359"
        Me.LinkLabC359.Size = New System.Drawing.Size(246, 21)
        Me.LinkLabC359.TabIndex = 966
        Me.LinkLabC359.TabStop = True
        Me.LinkLabC359.Text = "拆解字串後第幾段印出商品名稱"
        Me.LinkLabC359.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabC359.Visible = False
        '
        'LabC359
        '
        Me.LabC359.BackColor = System.Drawing.Color.Transparent
        Me.LabC359.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC359.ForeColor = System.Drawing.Color.Black
        Me.LabC359.Location = New System.Drawing.Point(13, 231)
        Me.LabC359.Name = "LabC359"
        Me.LabC359.Size = New System.Drawing.Size(246, 21)
        Me.LabC359.TabIndex = 965
        Me.LabC359.Text = "拆解字串後第幾段印出商品名稱"
        Me.LabC359.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC359
        '
        Me.ComboC359.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC359.FormattingEnabled = True
        Me.ComboC359.Location = New System.Drawing.Point(264, 233)
        Me.ComboC359.Name = "ComboC359"
        Me.ComboC359.Size = New System.Drawing.Size(127, 24)
        Me.ComboC359.TabIndex = 964
        '
        'txtC367
        '
        Me.txtC367.Location = New System.Drawing.Point(187, 205)
        Me.txtC367.Name = "txtC367"
        Me.txtC367.Size = New System.Drawing.Size(250, 22)
        Me.txtC367.TabIndex = 963
        '
        'LabC367
        '
        Me.LabC367.BackColor = System.Drawing.Color.Transparent
        Me.LabC367.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC367.ForeColor = System.Drawing.Color.Black
        Me.LabC367.Location = New System.Drawing.Point(14, 205)
        Me.LabC367.Name = "LabC367"
        Me.LabC367.Size = New System.Drawing.Size(171, 21)
        Me.LabC367.TabIndex = 962
        Me.LabC367.Text = "蝦皮購物名稱拆解字串"
        Me.LabC367.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(14, 73)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(79, 21)
        Me.Label11.TabIndex = 961
        Me.Label11.Text = "訂單總計"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC356
        '
        Me.ComboC356.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC356.FormattingEnabled = True
        Me.ComboC356.Location = New System.Drawing.Point(96, 73)
        Me.ComboC356.Name = "ComboC356"
        Me.ComboC356.Size = New System.Drawing.Size(127, 24)
        Me.ComboC356.TabIndex = 960
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(229, 135)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(92, 21)
        Me.Label10.TabIndex = 959
        Me.Label10.Text = "商品小計"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC355
        '
        Me.ComboC355.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC355.FormattingEnabled = True
        Me.ComboC355.Location = New System.Drawing.Point(327, 135)
        Me.ComboC355.Name = "ComboC355"
        Me.ComboC355.Size = New System.Drawing.Size(107, 24)
        Me.ComboC355.TabIndex = 958
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(229, 73)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(92, 21)
        Me.Label9.TabIndex = 957
        Me.Label9.Text = "商品列字體"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC354
        '
        Me.ComboC354.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC354.FormattingEnabled = True
        Me.ComboC354.Location = New System.Drawing.Point(327, 73)
        Me.ComboC354.Name = "ComboC354"
        Me.ComboC354.Size = New System.Drawing.Size(108, 24)
        Me.ComboC354.TabIndex = 956
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(229, 13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(92, 21)
        Me.Label8.TabIndex = 955
        Me.Label8.Text = "商品單價"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC353
        '
        Me.ComboC353.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC353.FormattingEnabled = True
        Me.ComboC353.Location = New System.Drawing.Point(327, 13)
        Me.ComboC353.Name = "ComboC353"
        Me.ComboC353.Size = New System.Drawing.Size(108, 24)
        Me.ComboC353.TabIndex = 954
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(14, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 21)
        Me.Label7.TabIndex = 953
        Me.Label7.Text = "訂購人"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC352
        '
        Me.ComboC352.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC352.FormattingEnabled = True
        Me.ComboC352.Location = New System.Drawing.Point(96, 43)
        Me.ComboC352.Name = "ComboC352"
        Me.ComboC352.Size = New System.Drawing.Size(127, 24)
        Me.ComboC352.TabIndex = 952
        '
        'ComboC351
        '
        Me.ComboC351.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC351.FormattingEnabled = True
        Me.ComboC351.Location = New System.Drawing.Point(96, 13)
        Me.ComboC351.Name = "ComboC351"
        Me.ComboC351.Size = New System.Drawing.Size(127, 24)
        Me.ComboC351.TabIndex = 944
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(14, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 21)
        Me.Label3.TabIndex = 945
        Me.Label3.Text = "表頭"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(36, 255)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 21)
        Me.Label4.TabIndex = 951
        Me.Label4.Text = "頁尾加印"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(229, 105)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 21)
        Me.Label5.TabIndex = 949
        Me.Label5.Text = "組合商品"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC366
        '
        Me.txtC366.Location = New System.Drawing.Point(34, 277)
        Me.txtC366.MaxLength = 2000
        Me.txtC366.Multiline = True
        Me.txtC366.Name = "txtC366"
        Me.txtC366.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtC366.Size = New System.Drawing.Size(403, 89)
        Me.txtC366.TabIndex = 950
        '
        'ComboC357
        '
        Me.ComboC357.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC357.FormattingEnabled = True
        Me.ComboC357.Location = New System.Drawing.Point(327, 105)
        Me.ComboC357.Name = "ComboC357"
        Me.ComboC357.Size = New System.Drawing.Size(108, 24)
        Me.ComboC357.TabIndex = 948
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(14, 105)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 21)
        Me.Label6.TabIndex = 947
        Me.Label6.Text = "商品名稱"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC358
        '
        Me.ComboC358.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC358.FormattingEnabled = True
        Me.ComboC358.Location = New System.Drawing.Point(96, 105)
        Me.ComboC358.Name = "ComboC358"
        Me.ComboC358.Size = New System.Drawing.Size(127, 24)
        Me.ComboC358.TabIndex = 946
        '
        'Button2
        '
        Me.Button2.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(275, 3)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 55)
        Me.Button2.TabIndex = 941
        Me.Button2.Text = "全據點" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "儲存"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(377, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 55)
        Me.Button1.TabIndex = 927
        Me.Button1.Text = "儲存關閉"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.ComboC365)
        Me.GroupBox2.Controls.Add(Me.Lab365)
        Me.GroupBox2.Controls.Add(Me.LinkLabel1)
        Me.GroupBox2.Controls.Add(Me.ComboC266)
        Me.GroupBox2.Controls.Add(Me.Label107)
        Me.GroupBox2.Controls.Add(Me.Label265)
        Me.GroupBox2.Controls.Add(Me.ComboC265)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.LinkprnTest)
        Me.GroupBox2.Controls.Add(Me.ComboC306)
        Me.GroupBox2.Controls.Add(Me.ComboC267)
        Me.GroupBox2.Controls.Add(Me.Label267)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 55)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(462, 162)
        Me.GroupBox2.TabIndex = 940
        Me.GroupBox2.TabStop = False
        '
        'ComboC365
        '
        Me.ComboC365.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC365.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC365.FormattingEnabled = True
        Me.ComboC365.Location = New System.Drawing.Point(264, 127)
        Me.ComboC365.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboC365.Name = "ComboC365"
        Me.ComboC365.Size = New System.Drawing.Size(144, 24)
        Me.ComboC365.TabIndex = 921
        '
        'Lab365
        '
        Me.Lab365.BackColor = System.Drawing.Color.Transparent
        Me.Lab365.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab365.ForeColor = System.Drawing.Color.Black
        Me.Lab365.Location = New System.Drawing.Point(191, 125)
        Me.Lab365.Name = "Lab365"
        Me.Lab365.Size = New System.Drawing.Size(68, 28)
        Me.Lab365.TabIndex = 920
        Me.Lab365.Text = "蝦皮"
        Me.Lab365.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel1.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel1.Location = New System.Drawing.Point(350, 91)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(112, 24)
        Me.LinkLabel1.TabIndex = 919
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "設定列印版面?"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC266
        '
        Me.ComboC266.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC266.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC266.FormattingEnabled = True
        Me.ComboC266.Location = New System.Drawing.Point(113, 17)
        Me.ComboC266.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboC266.Name = "ComboC266"
        Me.ComboC266.Size = New System.Drawing.Size(193, 24)
        Me.ComboC266.TabIndex = 664
        '
        'Label107
        '
        Me.Label107.BackColor = System.Drawing.Color.Transparent
        Me.Label107.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.ForeColor = System.Drawing.Color.Black
        Me.Label107.Location = New System.Drawing.Point(10, 17)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(100, 28)
        Me.Label107.TabIndex = 662
        Me.Label107.Text = "列印模式"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label265
        '
        Me.Label265.BackColor = System.Drawing.Color.Transparent
        Me.Label265.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label265.ForeColor = System.Drawing.Color.Black
        Me.Label265.Location = New System.Drawing.Point(10, 50)
        Me.Label265.Name = "Label265"
        Me.Label265.Size = New System.Drawing.Size(100, 28)
        Me.Label265.TabIndex = 663
        Me.Label265.Text = "紙張大小"
        Me.Label265.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC265
        '
        Me.ComboC265.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC265.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC265.FormattingEnabled = True
        Me.ComboC265.Location = New System.Drawing.Point(113, 52)
        Me.ComboC265.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboC265.Name = "ComboC265"
        Me.ComboC265.Size = New System.Drawing.Size(193, 24)
        Me.ComboC265.TabIndex = 665
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(10, 89)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 28)
        Me.Label17.TabIndex = 666
        Me.Label17.Text = "列印機"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkprnTest
        '
        Me.LinkprnTest.BackColor = System.Drawing.Color.Transparent
        Me.LinkprnTest.ForeColor = System.Drawing.Color.Black
        Me.LinkprnTest.LinkColor = System.Drawing.Color.Navy
        Me.LinkprnTest.Location = New System.Drawing.Point(312, 91)
        Me.LinkprnTest.Name = "LinkprnTest"
        Me.LinkprnTest.Size = New System.Drawing.Size(44, 24)
        Me.LinkprnTest.TabIndex = 918
        Me.LinkprnTest.TabStop = True
        Me.LinkprnTest.Text = "測印"
        Me.LinkprnTest.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkprnTest.Visible = False
        '
        'ComboC306
        '
        Me.ComboC306.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC306.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC306.FormattingEnabled = True
        Me.ComboC306.Location = New System.Drawing.Point(113, 89)
        Me.ComboC306.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboC306.Name = "ComboC306"
        Me.ComboC306.Size = New System.Drawing.Size(193, 24)
        Me.ComboC306.TabIndex = 667
        '
        'ComboC267
        '
        Me.ComboC267.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC267.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC267.FormattingEnabled = True
        Me.ComboC267.Location = New System.Drawing.Point(113, 127)
        Me.ComboC267.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboC267.Name = "ComboC267"
        Me.ComboC267.Size = New System.Drawing.Size(72, 24)
        Me.ComboC267.TabIndex = 670
        '
        'Label267
        '
        Me.Label267.BackColor = System.Drawing.Color.Transparent
        Me.Label267.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label267.ForeColor = System.Drawing.Color.Black
        Me.Label267.Location = New System.Drawing.Point(10, 127)
        Me.Label267.Name = "Label267"
        Me.Label267.Size = New System.Drawing.Size(100, 28)
        Me.Label267.TabIndex = 669
        Me.Label267.Text = "加印出貨單"
        Me.Label267.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabWarehouse
        '
        Me.LabWarehouse.BackColor = System.Drawing.Color.Transparent
        Me.LabWarehouse.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabWarehouse.ForeColor = System.Drawing.Color.Black
        Me.LabWarehouse.Location = New System.Drawing.Point(13, 8)
        Me.LabWarehouse.Name = "LabWarehouse"
        Me.LabWarehouse.Size = New System.Drawing.Size(294, 24)
        Me.LabWarehouse.TabIndex = 932
        Me.LabWarehouse.Text = "目前設定據點:"
        Me.LabWarehouse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Location = New System.Drawing.Point(558, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(245, 307)
        Me.GroupBox1.TabIndex = 930
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "出貨單格式設定"
        '
        'frmMainprnSOp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.bg1
        Me.ClientSize = New System.Drawing.Size(492, 636)
        Me.Controls.Add(Me.panOut1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMainprnSOp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "超商取貨列印紙張設定"
        Me.panOut1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panOut1 As System.Windows.Forms.Panel
    Friend WithEvents ComboC306 As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ComboC265 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboC266 As System.Windows.Forms.ComboBox
    Friend WithEvents Label265 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents ComboC267 As System.Windows.Forms.ComboBox
    Friend WithEvents Label267 As System.Windows.Forms.Label
    Friend WithEvents LinkprnTest As System.Windows.Forms.LinkLabel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboC268 As System.Windows.Forms.ComboBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents ComboC269 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboC270 As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents ComboC271 As System.Windows.Forms.ComboBox
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents ComboC273 As System.Windows.Forms.ComboBox
    Friend WithEvents lblC160 As System.Windows.Forms.Label
    Friend WithEvents ComboC272 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC272 As System.Windows.Forms.Label
    Friend WithEvents lblC58 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LabWarehouse As System.Windows.Forms.Label
    Friend WithEvents ComboC311 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtC307 As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ComboC329 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC329 As System.Windows.Forms.Label
    Friend WithEvents ComboC325 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC325 As System.Windows.Forms.Label
    Friend WithEvents ComboC365 As System.Windows.Forms.ComboBox
    Friend WithEvents Lab365 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ComboC351 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtC366 As System.Windows.Forms.TextBox
    Friend WithEvents ComboC357 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboC358 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ComboC356 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ComboC355 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ComboC354 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ComboC353 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboC352 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC367 As System.Windows.Forms.Label
    Friend WithEvents LabC359 As System.Windows.Forms.Label
    Friend WithEvents ComboC359 As System.Windows.Forms.ComboBox
    Friend WithEvents txtC367 As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabC359 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ComboC361 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboC360 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC360 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ComboC363 As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Comboc364 As System.Windows.Forms.ComboBox
End Class
