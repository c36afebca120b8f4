Partial Class frmSMailMsg
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCLS = New System.Windows.Forms.Button()
        Me.gpMail = New System.Windows.Forms.GroupBox()
        Me.panFile = New System.Windows.Forms.Panel()
        Me.ButtonAT2 = New System.Windows.Forms.Button()
        Me.btnSendTest = New System.Windows.Forms.Button()
        Me.ButtonAT1 = New System.Windows.Forms.Button()
        Me.btnC2 = New System.Windows.Forms.Button()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.txtFile2 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnC1 = New System.Windows.Forms.Button()
        Me.txtFile1 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.panMail = New System.Windows.Forms.Panel()
        Me.lblSend = New System.Windows.Forms.Label()
        Me.TextBoxCELL = New System.Windows.Forms.TextBox()
        Me.LabelCELL = New System.Windows.Forms.Label()
        Me.btnSMsg = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtTestMail = New System.Windows.Forms.TextBox()
        Me.btnBC = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtC175 = New System.Windows.Forms.TextBox()
        Me.txtC174 = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.ckFDate = New System.Windows.Forms.CheckBox()
        Me.txtC215 = New System.Windows.Forms.TextBox()
        Me.lblFName = New System.Windows.Forms.Label()
        Me.txtFname = New System.Windows.Forms.TextBox()
        Me.lblSend2 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ckRemail = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel_sm = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lkbuy = New System.Windows.Forms.LinkLabel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.panSMsg = New System.Windows.Forms.Panel()
        Me.ComboMsg1 = New System.Windows.Forms.ComboBox()
        Me.txtMsg2 = New System.Windows.Forms.TextBox()
        Me.txtMsg1 = New System.Windows.Forms.TextBox()
        Me.ComboMsg = New System.Windows.Forms.ComboBox()
        Me.txtE1 = New System.Windows.Forms.TextBox()
        Me.ckMsg = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtT2 = New System.Windows.Forms.TextBox()
        Me.txtT1 = New System.Windows.Forms.TextBox()
        Me.ComboT1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtM3 = New System.Windows.Forms.TextBox()
        Me.ComboM2 = New System.Windows.Forms.ComboBox()
        Me.txtM2 = New System.Windows.Forms.TextBox()
        Me.txtM1 = New System.Windows.Forms.TextBox()
        Me.ComboM1 = New System.Windows.Forms.ComboBox()
        Me.ComboM6 = New System.Windows.Forms.ComboBox()
        Me.ComboM5 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.gpSet = New System.Windows.Forms.GroupBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.ckEzSend = New System.Windows.Forms.CheckBox()
        Me.txtUSN = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtUPW = New System.Windows.Forms.TextBox()
        Me.lblUPW = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtUID = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.fbd = New System.Windows.Forms.FolderBrowserDialog()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.btnSendInvTest = New System.Windows.Forms.Button()
        Me.gpMail.SuspendLayout()
        Me.panFile.SuspendLayout()
        Me.panMail.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_sm.SuspendLayout()
        Me.panSMsg.SuspendLayout()
        Me.gpSet.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCLS
        '
        Me.btnCLS.BackColor = System.Drawing.Color.Transparent
        Me.btnCLS.BackgroundImage = My.Resources.Resources.gray_icon
        Me.btnCLS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCLS.FlatAppearance.BorderSize = 0
        Me.btnCLS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCLS.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCLS.ForeColor = System.Drawing.Color.Black
        Me.btnCLS.Location = New System.Drawing.Point(761, 660)
        Me.btnCLS.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCLS.Name = "btnCLS"
        Me.btnCLS.Size = New System.Drawing.Size(115, 61)
        Me.btnCLS.TabIndex = 355
        Me.btnCLS.Text = "儲存格式後關閉"
        Me.btnCLS.UseVisualStyleBackColor = False
        '
        'gpMail
        '
        Me.gpMail.BackColor = System.Drawing.Color.Transparent
        Me.gpMail.Controls.Add(Me.panFile)
        Me.gpMail.Controls.Add(Me.panMail)
        Me.gpMail.Controls.Add(Me.GroupBox1)
        Me.gpMail.Controls.Add(Me.ckFDate)
        Me.gpMail.Controls.Add(Me.txtC215)
        Me.gpMail.Controls.Add(Me.lblFName)
        Me.gpMail.Controls.Add(Me.txtFname)
        Me.gpMail.Controls.Add(Me.lblSend2)
        Me.gpMail.Controls.Add(Me.Label11)
        Me.gpMail.Controls.Add(Me.ckRemail)
        Me.gpMail.Controls.Add(Me.Label10)
        Me.gpMail.Controls.Add(Me.Panel_sm)
        Me.gpMail.Controls.Add(Me.panSMsg)
        Me.gpMail.Controls.Add(Me.txtE1)
        Me.gpMail.Controls.Add(Me.ckMsg)
        Me.gpMail.Controls.Add(Me.Label7)
        Me.gpMail.Controls.Add(Me.txtT2)
        Me.gpMail.Controls.Add(Me.txtT1)
        Me.gpMail.Controls.Add(Me.ComboT1)
        Me.gpMail.Controls.Add(Me.Label1)
        Me.gpMail.Controls.Add(Me.txtM3)
        Me.gpMail.Controls.Add(Me.ComboM2)
        Me.gpMail.Controls.Add(Me.txtM2)
        Me.gpMail.Controls.Add(Me.txtM1)
        Me.gpMail.Controls.Add(Me.ComboM1)
        Me.gpMail.Controls.Add(Me.ComboM6)
        Me.gpMail.Controls.Add(Me.ComboM5)
        Me.gpMail.Controls.Add(Me.Label3)
        Me.gpMail.Controls.Add(Me.Label4)
        Me.gpMail.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpMail.ForeColor = System.Drawing.Color.Black
        Me.gpMail.Location = New System.Drawing.Point(12, 140)
        Me.gpMail.Name = "gpMail"
        Me.gpMail.Size = New System.Drawing.Size(984, 513)
        Me.gpMail.TabIndex = 330
        Me.gpMail.TabStop = False
        Me.gpMail.Text = "寄件內容"
        '
        'panFile
        '
        Me.panFile.Controls.Add(Me.ButtonAT2)
        Me.panFile.Controls.Add(Me.btnSendTest)
        Me.panFile.Controls.Add(Me.ButtonAT1)
        Me.panFile.Controls.Add(Me.btnC2)
        Me.panFile.Controls.Add(Me.btnSend)
        Me.panFile.Controls.Add(Me.txtFile2)
        Me.panFile.Controls.Add(Me.Label13)
        Me.panFile.Controls.Add(Me.btnC1)
        Me.panFile.Controls.Add(Me.txtFile1)
        Me.panFile.Controls.Add(Me.Label12)
        Me.panFile.Location = New System.Drawing.Point(7, 422)
        Me.panFile.Name = "panFile"
        Me.panFile.Size = New System.Drawing.Size(965, 88)
        Me.panFile.TabIndex = 630
        '
        'ButtonAT2
        '
        Me.ButtonAT2.ForeColor = System.Drawing.Color.Black
        Me.ButtonAT2.Location = New System.Drawing.Point(476, 41)
        Me.ButtonAT2.Name = "ButtonAT2"
        Me.ButtonAT2.Size = New System.Drawing.Size(58, 32)
        Me.ButtonAT2.TabIndex = 943
        Me.ButtonAT2.Text = "瀏覽"
        Me.ButtonAT2.UseVisualStyleBackColor = True
        '
        'btnSendTest
        '
        Me.btnSendTest.BackColor = System.Drawing.Color.Transparent
        Me.btnSendTest.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnSendTest.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSendTest.FlatAppearance.BorderSize = 0
        Me.btnSendTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSendTest.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendTest.ForeColor = System.Drawing.Color.Black
        Me.btnSendTest.Location = New System.Drawing.Point(716, 12)
        Me.btnSendTest.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSendTest.Name = "btnSendTest"
        Me.btnSendTest.Size = New System.Drawing.Size(110, 61)
        Me.btnSendTest.TabIndex = 352
        Me.btnSendTest.Text = "測試寄件"
        Me.btnSendTest.UseVisualStyleBackColor = False
        '
        'ButtonAT1
        '
        Me.ButtonAT1.ForeColor = System.Drawing.Color.Black
        Me.ButtonAT1.Location = New System.Drawing.Point(476, 8)
        Me.ButtonAT1.Name = "ButtonAT1"
        Me.ButtonAT1.Size = New System.Drawing.Size(58, 32)
        Me.ButtonAT1.TabIndex = 942
        Me.ButtonAT1.Text = "瀏覽"
        Me.ButtonAT1.UseVisualStyleBackColor = True
        '
        'btnC2
        '
        Me.btnC2.ForeColor = System.Drawing.Color.Black
        Me.btnC2.Location = New System.Drawing.Point(535, 40)
        Me.btnC2.Name = "btnC2"
        Me.btnC2.Size = New System.Drawing.Size(58, 32)
        Me.btnC2.TabIndex = 941
        Me.btnC2.Text = "清除"
        Me.btnC2.UseVisualStyleBackColor = True
        '
        'btnSend
        '
        Me.btnSend.BackColor = System.Drawing.Color.Transparent
        Me.btnSend.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnSend.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSend.FlatAppearance.BorderSize = 0
        Me.btnSend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSend.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSend.ForeColor = System.Drawing.Color.Black
        Me.btnSend.Location = New System.Drawing.Point(600, 11)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(110, 61)
        Me.btnSend.TabIndex = 631
        Me.btnSend.Text = "確認寄送"
        Me.btnSend.UseVisualStyleBackColor = False
        '
        'txtFile2
        '
        Me.txtFile2.Location = New System.Drawing.Point(117, 43)
        Me.txtFile2.Name = "txtFile2"
        Me.txtFile2.ReadOnly = True
        Me.txtFile2.Size = New System.Drawing.Size(358, 26)
        Me.txtFile2.TabIndex = 940
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(9, 45)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(99, 19)
        Me.Label13.TabIndex = 939
        Me.Label13.Text = "附加檔案二"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnC1
        '
        Me.btnC1.ForeColor = System.Drawing.Color.Black
        Me.btnC1.Location = New System.Drawing.Point(535, 8)
        Me.btnC1.Name = "btnC1"
        Me.btnC1.Size = New System.Drawing.Size(58, 32)
        Me.btnC1.TabIndex = 938
        Me.btnC1.Text = "清除"
        Me.btnC1.UseVisualStyleBackColor = True
        '
        'txtFile1
        '
        Me.txtFile1.Location = New System.Drawing.Point(117, 11)
        Me.txtFile1.Name = "txtFile1"
        Me.txtFile1.ReadOnly = True
        Me.txtFile1.Size = New System.Drawing.Size(358, 26)
        Me.txtFile1.TabIndex = 937
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(9, 13)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(99, 19)
        Me.Label12.TabIndex = 936
        Me.Label12.Text = "附加檔案一"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'panMail
        '
        Me.panMail.BackgroundImage = My.Resources.Resources.bg1
        Me.panMail.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panMail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panMail.Controls.Add(Me.lblSend)
        Me.panMail.Controls.Add(Me.TextBoxCELL)
        Me.panMail.Controls.Add(Me.LabelCELL)
        Me.panMail.Controls.Add(Me.btnSMsg)
        Me.panMail.Controls.Add(Me.Label9)
        Me.panMail.Controls.Add(Me.txtTestMail)
        Me.panMail.Controls.Add(Me.btnBC)
        Me.panMail.Location = New System.Drawing.Point(622, 117)
        Me.panMail.Name = "panMail"
        Me.panMail.Size = New System.Drawing.Size(362, 200)
        Me.panMail.TabIndex = 432
        Me.panMail.Visible = False
        '
        'lblSend
        '
        Me.lblSend.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblSend.ForeColor = System.Drawing.Color.Black
        Me.lblSend.Location = New System.Drawing.Point(111, 100)
        Me.lblSend.Name = "lblSend"
        Me.lblSend.Size = New System.Drawing.Size(147, 19)
        Me.lblSend.TabIndex = 618
        Me.lblSend.Text = "測試郵件傳送中..."
        Me.lblSend.Visible = False
        '
        'TextBoxCELL
        '
        Me.TextBoxCELL.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCELL.Location = New System.Drawing.Point(16, 109)
        Me.TextBoxCELL.Multiline = True
        Me.TextBoxCELL.Name = "TextBoxCELL"
        Me.TextBoxCELL.Size = New System.Drawing.Size(329, 32)
        Me.TextBoxCELL.TabIndex = 620
        '
        'LabelCELL
        '
        Me.LabelCELL.BackColor = System.Drawing.Color.Transparent
        Me.LabelCELL.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCELL.ForeColor = System.Drawing.Color.Black
        Me.LabelCELL.Location = New System.Drawing.Point(13, 82)
        Me.LabelCELL.Name = "LabelCELL"
        Me.LabelCELL.Size = New System.Drawing.Size(133, 24)
        Me.LabelCELL.TabIndex = 619
        Me.LabelCELL.Text = "手機號碼"
        Me.LabelCELL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSMsg
        '
        Me.btnSMsg.BackColor = System.Drawing.Color.Transparent
        Me.btnSMsg.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnSMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSMsg.FlatAppearance.BorderSize = 0
        Me.btnSMsg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSMsg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSMsg.ForeColor = System.Drawing.Color.Black
        Me.btnSMsg.Location = New System.Drawing.Point(242, 152)
        Me.btnSMsg.Name = "btnSMsg"
        Me.btnSMsg.Size = New System.Drawing.Size(102, 40)
        Me.btnSMsg.TabIndex = 357
        Me.btnSMsg.Text = "寄送"
        Me.btnSMsg.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(13, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(133, 24)
        Me.Label9.TabIndex = 355
        Me.Label9.Text = "收件EMail地址"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTestMail
        '
        Me.txtTestMail.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestMail.Location = New System.Drawing.Point(16, 44)
        Me.txtTestMail.Multiline = True
        Me.txtTestMail.Name = "txtTestMail"
        Me.txtTestMail.Size = New System.Drawing.Size(329, 32)
        Me.txtTestMail.TabIndex = 356
        '
        'btnBC
        '
        Me.btnBC.BackColor = System.Drawing.Color.Transparent
        Me.btnBC.BackgroundImage = My.Resources.Resources.gray_icon
        Me.btnBC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBC.FlatAppearance.BorderSize = 0
        Me.btnBC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBC.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBC.ForeColor = System.Drawing.Color.Black
        Me.btnBC.Location = New System.Drawing.Point(304, 7)
        Me.btnBC.Name = "btnBC"
        Me.btnBC.Size = New System.Drawing.Size(41, 36)
        Me.btnBC.TabIndex = 354
        Me.btnBC.Text = "X"
        Me.btnBC.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.LinkLabel5)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.txtC175)
        Me.GroupBox1.Controls.Add(Me.txtC174)
        Me.GroupBox1.Controls.Add(Me.Label38)
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(807, 23)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(159, 147)
        Me.GroupBox1.TabIndex = 636
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "LOGO (單位:像素)"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel5.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabel5.Location = New System.Drawing.Point(100, 123)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(41, 23)
        Me.LinkLabel5.TabIndex = 631
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "清除"
        Me.LinkLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.HelpBalloon
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(8, 51)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(89, 90)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 604
        Me.PictureBox1.TabStop = False
        '
        'txtC175
        '
        Me.txtC175.Location = New System.Drawing.Point(102, 94)
        Me.txtC175.Name = "txtC175"
        Me.txtC175.Size = New System.Drawing.Size(45, 26)
        Me.txtC175.TabIndex = 609
        '
        'txtC174
        '
        Me.txtC174.Location = New System.Drawing.Point(53, 23)
        Me.txtC174.Name = "txtC174"
        Me.txtC174.Size = New System.Drawing.Size(45, 26)
        Me.txtC174.TabIndex = 607
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(9, 25)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(39, 19)
        Me.Label38.TabIndex = 606
        Me.Label38.Text = "長(X)"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(105, 67)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(48, 19)
        Me.Label39.TabIndex = 608
        Me.Label39.Text = "高(Y)"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ckFDate
        '
        Me.ckFDate.Location = New System.Drawing.Point(799, 357)
        Me.ckFDate.Name = "ckFDate"
        Me.ckFDate.Size = New System.Drawing.Size(136, 27)
        Me.ckFDate.TabIndex = 635
        Me.ckFDate.Text = "附件加年月日"
        Me.ckFDate.UseVisualStyleBackColor = True
        '
        'txtC215
        '
        Me.txtC215.Location = New System.Drawing.Point(128, 357)
        Me.txtC215.Name = "txtC215"
        Me.txtC215.Size = New System.Drawing.Size(367, 26)
        Me.txtC215.TabIndex = 629
        '
        'lblFName
        '
        Me.lblFName.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFName.Location = New System.Drawing.Point(480, 357)
        Me.lblFName.Name = "lblFName"
        Me.lblFName.Size = New System.Drawing.Size(104, 23)
        Me.lblFName.TabIndex = 634
        Me.lblFName.Text = "附件檔名"
        Me.lblFName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFname
        '
        Me.txtFname.Location = New System.Drawing.Point(591, 356)
        Me.txtFname.Name = "txtFname"
        Me.txtFname.Size = New System.Drawing.Size(202, 26)
        Me.txtFname.TabIndex = 633
        '
        'lblSend2
        '
        Me.lblSend2.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblSend2.ForeColor = System.Drawing.Color.Black
        Me.lblSend2.Location = New System.Drawing.Point(385, 236)
        Me.lblSend2.Name = "lblSend2"
        Me.lblSend2.Size = New System.Drawing.Size(147, 19)
        Me.lblSend2.TabIndex = 632
        Me.lblSend2.Text = "郵件傳送中..."
        Me.lblSend2.Visible = False
        '
        'Label11
        '
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label11.Location = New System.Drawing.Point(15, 358)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(104, 23)
        Me.Label11.TabIndex = 628
        Me.Label11.Text = "公司網址連結"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ckRemail
        '
        Me.ckRemail.Location = New System.Drawing.Point(128, 389)
        Me.ckRemail.Name = "ckRemail"
        Me.ckRemail.Size = New System.Drawing.Size(171, 27)
        Me.ckRemail.TabIndex = 627
        Me.ckRemail.Text = "允許用戶回覆信件"
        Me.ckRemail.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.Location = New System.Drawing.Point(40, 248)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(82, 23)
        Me.Label10.TabIndex = 626
        Me.Label10.Text = "結尾"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel_sm
        '
        Me.Panel_sm.Controls.Add(Me.Label2)
        Me.Panel_sm.Controls.Add(Me.lkbuy)
        Me.Panel_sm.Controls.Add(Me.Label8)
        Me.Panel_sm.Location = New System.Drawing.Point(305, 436)
        Me.Panel_sm.Name = "Panel_sm"
        Me.Panel_sm.Size = New System.Drawing.Size(333, 35)
        Me.Panel_sm.TabIndex = 625
        '
        'Label2
        '
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Location = New System.Drawing.Point(133, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 23)
        Me.Label2.TabIndex = 625
        Me.Label2.Text = "筆簡訊"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lkbuy
        '
        Me.lkbuy.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lkbuy.LinkColor = System.Drawing.Color.Navy
        Me.lkbuy.Location = New System.Drawing.Point(66, 7)
        Me.lkbuy.Name = "lkbuy"
        Me.lkbuy.Size = New System.Drawing.Size(69, 23)
        Me.lkbuy.TabIndex = 624
        Me.lkbuy.TabStop = True
        Me.lkbuy.Text = "0"
        '
        'Label8
        '
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Location = New System.Drawing.Point(9, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 23)
        Me.Label8.TabIndex = 621
        Me.Label8.Text = "尚餘"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panSMsg
        '
        Me.panSMsg.Controls.Add(Me.ComboMsg1)
        Me.panSMsg.Controls.Add(Me.txtMsg2)
        Me.panSMsg.Controls.Add(Me.txtMsg1)
        Me.panSMsg.Controls.Add(Me.ComboMsg)
        Me.panSMsg.Location = New System.Drawing.Point(75, 471)
        Me.panSMsg.Name = "panSMsg"
        Me.panSMsg.Size = New System.Drawing.Size(860, 35)
        Me.panSMsg.TabIndex = 623
        '
        'ComboMsg1
        '
        Me.ComboMsg1.FormattingEnabled = True
        Me.ComboMsg1.Location = New System.Drawing.Point(721, 4)
        Me.ComboMsg1.Name = "ComboMsg1"
        Me.ComboMsg1.Size = New System.Drawing.Size(121, 26)
        Me.ComboMsg1.TabIndex = 626
        '
        'txtMsg2
        '
        Me.txtMsg2.Location = New System.Drawing.Point(388, 4)
        Me.txtMsg2.Name = "txtMsg2"
        Me.txtMsg2.Size = New System.Drawing.Size(327, 26)
        Me.txtMsg2.TabIndex = 625
        '
        'txtMsg1
        '
        Me.txtMsg1.Location = New System.Drawing.Point(53, 4)
        Me.txtMsg1.Name = "txtMsg1"
        Me.txtMsg1.Size = New System.Drawing.Size(202, 26)
        Me.txtMsg1.TabIndex = 623
        '
        'ComboMsg
        '
        Me.ComboMsg.FormattingEnabled = True
        Me.ComboMsg.Location = New System.Drawing.Point(261, 4)
        Me.ComboMsg.Name = "ComboMsg"
        Me.ComboMsg.Size = New System.Drawing.Size(121, 26)
        Me.ComboMsg.TabIndex = 624
        '
        'txtE1
        '
        Me.txtE1.Location = New System.Drawing.Point(128, 248)
        Me.txtE1.Multiline = True
        Me.txtE1.Name = "txtE1"
        Me.txtE1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtE1.Size = New System.Drawing.Size(665, 103)
        Me.txtE1.TabIndex = 620
        '
        'ckMsg
        '
        Me.ckMsg.Location = New System.Drawing.Point(128, 438)
        Me.ckMsg.Name = "ckMsg"
        Me.ckMsg.Size = New System.Drawing.Size(171, 27)
        Me.ckMsg.TabIndex = 622
        Me.ckMsg.Text = "同時傳送手機簡訊"
        Me.ckMsg.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Location = New System.Drawing.Point(37, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 23)
        Me.Label7.TabIndex = 619
        Me.Label7.Text = "主旨"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtT2
        '
        Me.txtT2.Location = New System.Drawing.Point(465, 28)
        Me.txtT2.Name = "txtT2"
        Me.txtT2.Size = New System.Drawing.Size(325, 26)
        Me.txtT2.TabIndex = 618
        '
        'txtT1
        '
        Me.txtT1.Location = New System.Drawing.Point(130, 28)
        Me.txtT1.Name = "txtT1"
        Me.txtT1.Size = New System.Drawing.Size(202, 26)
        Me.txtT1.TabIndex = 616
        '
        'ComboT1
        '
        Me.ComboT1.FormattingEnabled = True
        Me.ComboT1.Location = New System.Drawing.Point(338, 28)
        Me.ComboT1.Name = "ComboT1"
        Me.ComboT1.Size = New System.Drawing.Size(121, 26)
        Me.ComboT1.TabIndex = 617
        '
        'Label1
        '
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Location = New System.Drawing.Point(35, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 23)
        Me.Label1.TabIndex = 614
        Me.Label1.Text = "內文"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtM3
        '
        Me.txtM3.Location = New System.Drawing.Point(127, 125)
        Me.txtM3.Multiline = True
        Me.txtM3.Name = "txtM3"
        Me.txtM3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtM3.Size = New System.Drawing.Size(665, 119)
        Me.txtM3.TabIndex = 612
        '
        'ComboM2
        '
        Me.ComboM2.FormattingEnabled = True
        Me.ComboM2.Location = New System.Drawing.Point(633, 62)
        Me.ComboM2.Name = "ComboM2"
        Me.ComboM2.Size = New System.Drawing.Size(159, 26)
        Me.ComboM2.TabIndex = 611
        '
        'txtM2
        '
        Me.txtM2.Location = New System.Drawing.Point(463, 62)
        Me.txtM2.Name = "txtM2"
        Me.txtM2.Size = New System.Drawing.Size(163, 26)
        Me.txtM2.TabIndex = 610
        '
        'txtM1
        '
        Me.txtM1.Location = New System.Drawing.Point(128, 62)
        Me.txtM1.Name = "txtM1"
        Me.txtM1.Size = New System.Drawing.Size(202, 26)
        Me.txtM1.TabIndex = 608
        '
        'ComboM1
        '
        Me.ComboM1.FormattingEnabled = True
        Me.ComboM1.Location = New System.Drawing.Point(336, 62)
        Me.ComboM1.Name = "ComboM1"
        Me.ComboM1.Size = New System.Drawing.Size(121, 26)
        Me.ComboM1.TabIndex = 609
        '
        'ComboM6
        '
        Me.ComboM6.FormattingEnabled = True
        Me.ComboM6.Location = New System.Drawing.Point(672, 94)
        Me.ComboM6.Name = "ComboM6"
        Me.ComboM6.Size = New System.Drawing.Size(121, 26)
        Me.ComboM6.TabIndex = 638
        '
        'ComboM5
        '
        Me.ComboM5.FormattingEnabled = True
        Me.ComboM5.Location = New System.Drawing.Point(463, 94)
        Me.ComboM5.Name = "ComboM5"
        Me.ComboM5.Size = New System.Drawing.Size(121, 26)
        Me.ComboM5.TabIndex = 637
        '
        'Label3
        '
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Location = New System.Drawing.Point(372, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 23)
        Me.Label3.TabIndex = 639
        Me.Label3.Text = "物流方式"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Location = New System.Drawing.Point(583, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 23)
        Me.Label4.TabIndex = 640
        Me.Label4.Text = "物流單號"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gpSet
        '
        Me.gpSet.BackColor = System.Drawing.Color.Transparent
        Me.gpSet.Controls.Add(Me.LinkLabel2)
        Me.gpSet.Controls.Add(Me.LinkLabel3)
        Me.gpSet.Controls.Add(Me.ckEzSend)
        Me.gpSet.Controls.Add(Me.txtUSN)
        Me.gpSet.Controls.Add(Me.Label6)
        Me.gpSet.Controls.Add(Me.txtUPW)
        Me.gpSet.Controls.Add(Me.lblUPW)
        Me.gpSet.Controls.Add(Me.txtEmail)
        Me.gpSet.Controls.Add(Me.lblEmail)
        Me.gpSet.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpSet.ForeColor = System.Drawing.Color.Black
        Me.gpSet.Location = New System.Drawing.Point(12, 4)
        Me.gpSet.Name = "gpSet"
        Me.gpSet.Size = New System.Drawing.Size(803, 131)
        Me.gpSet.TabIndex = 348
        Me.gpSet.TabStop = False
        Me.gpSet.Text = " gmail 寄件者"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel2.Location = New System.Drawing.Point(481, 17)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(87, 23)
        Me.LinkLabel2.TabIndex = 631
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "無法寄送?"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabel3.Location = New System.Drawing.Point(565, 17)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(89, 23)
        Me.LinkLabel3.TabIndex = 630
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "設定連結"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ckEzSend
        '
        Me.ckEzSend.Location = New System.Drawing.Point(18, 34)
        Me.ckEzSend.Name = "ckEzSend"
        Me.ckEzSend.Size = New System.Drawing.Size(192, 27)
        Me.ckEzSend.TabIndex = 624
        Me.ckEzSend.Text = "由 EzTooL 幫您寄送"
        Me.ckEzSend.UseVisualStyleBackColor = True
        '
        'txtUSN
        '
        Me.txtUSN.Location = New System.Drawing.Point(142, 76)
        Me.txtUSN.Name = "txtUSN"
        Me.txtUSN.Size = New System.Drawing.Size(183, 26)
        Me.txtUSN.TabIndex = 622
        '
        'Label6
        '
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.Location = New System.Drawing.Point(6, 77)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(130, 23)
        Me.Label6.TabIndex = 621
        Me.Label6.Text = "寄件者顯示名稱"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUPW
        '
        Me.txtUPW.Location = New System.Drawing.Point(483, 89)
        Me.txtUPW.Name = "txtUPW"
        Me.txtUPW.Size = New System.Drawing.Size(162, 26)
        Me.txtUPW.TabIndex = 620
        Me.txtUPW.UseSystemPasswordChar = True
        '
        'lblUPW
        '
        Me.lblUPW.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblUPW.Location = New System.Drawing.Point(426, 89)
        Me.lblUPW.Name = "lblUPW"
        Me.lblUPW.Size = New System.Drawing.Size(51, 23)
        Me.lblUPW.TabIndex = 617
        Me.lblUPW.Text = "密碼"
        Me.lblUPW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(483, 49)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(295, 26)
        Me.txtEmail.TabIndex = 616
        '
        'lblEmail
        '
        Me.lblEmail.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblEmail.Location = New System.Drawing.Point(303, 50)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(172, 23)
        Me.lblEmail.TabIndex = 615
        Me.lblEmail.Text = "Email  ( 限用gmail )"
        Me.lblEmail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUID
        '
        Me.txtUID.Location = New System.Drawing.Point(1077, 111)
        Me.txtUID.Name = "txtUID"
        Me.txtUID.Size = New System.Drawing.Size(116, 21)
        Me.txtUID.TabIndex = 619
        Me.txtUID.Visible = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Location = New System.Drawing.Point(1014, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 23)
        Me.Label5.TabIndex = 618
        Me.Label5.Text = "帳號"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabel1.Location = New System.Drawing.Point(830, 21)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(89, 23)
        Me.LinkLabel1.TabIndex = 614
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "使用教學"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(882, 660)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(114, 61)
        Me.Button1.TabIndex = 620
        Me.Button1.Text = "僅關閉"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'LinkLabel4
        '
        Me.LinkLabel4.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel4.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel4.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabel4.Location = New System.Drawing.Point(136, 656)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(160, 30)
        Me.LinkLabel4.TabIndex = 631
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "設定廣告圖"
        Me.LinkLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSendInvTest
        '
        Me.btnSendInvTest.BackColor = System.Drawing.Color.Transparent
        Me.btnSendInvTest.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnSendInvTest.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSendInvTest.FlatAppearance.BorderSize = 0
        Me.btnSendInvTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSendInvTest.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendInvTest.ForeColor = System.Drawing.Color.Black
        Me.btnSendInvTest.Location = New System.Drawing.Point(645, 660)
        Me.btnSendInvTest.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSendInvTest.Name = "btnSendInvTest"
        Me.btnSendInvTest.Size = New System.Drawing.Size(110, 61)
        Me.btnSendInvTest.TabIndex = 632
        Me.btnSendInvTest.Text = "測試寄件"
        Me.btnSendInvTest.UseVisualStyleBackColor = False
        Me.btnSendInvTest.Visible = False
        '
        'frmSMailMsg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.ClientSize = New System.Drawing.Size(1016, 730)
        Me.Controls.Add(Me.btnSendInvTest)
        Me.Controls.Add(Me.LinkLabel4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.btnCLS)
        Me.Controls.Add(Me.txtUID)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.gpSet)
        Me.Controls.Add(Me.gpMail)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSMailMsg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Email 傳送格式設定"
        Me.gpMail.ResumeLayout(False)
        Me.gpMail.PerformLayout()
        Me.panFile.ResumeLayout(False)
        Me.panFile.PerformLayout()
        Me.panMail.ResumeLayout(False)
        Me.panMail.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_sm.ResumeLayout(False)
        Me.panSMsg.ResumeLayout(False)
        Me.panSMsg.PerformLayout()
        Me.gpSet.ResumeLayout(False)
        Me.gpSet.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
