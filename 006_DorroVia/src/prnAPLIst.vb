' Defines the layout of a fixed-size dialog titled "應付帳款表". The fields hold document-type codes,
' the copy count and query parameters. InitializeComponent builds the controls and places them on
' the form: date range, vendor or customer code, keyword, account and document types, print
' format, sort order, invoice filter, option check boxes, and print and close buttons.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class prnAPLIst
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The codes are strings, so leading zeros such as "014" are kept when they are compared or
    ''' concatenated.
    ''' </summary>
    Dim my_進貨 As String = "014"
    Dim my_進貨退回 As String = "016"
    Dim my_銷售退回 As String = "09R"
    Dim my_請款單 As String = "167"
    Dim my_採購預付 As String = "022"

    ''' <summary>
    ''' This starts as Nothing until something assigns it.
    ''' </summary>
    Dim cPrnNum As String '列印份數

    Const nMaxLine As Integer = 48 ' 一行幾個字 Data1

    ''' <summary>
    ''' These start as empty strings rather than Nothing, so string operations on them do not fail
    ''' before they are set.
    ''' </summary>
    Dim mysDate As String = ""
    Dim myeDate As String = ""
    Dim my廠商ID As String = ""
    Dim my廠商名稱 As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            ' InitializeComponent never assigns components, so this check stops a call on Nothing.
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
    '請勿使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabC02 = New System.Windows.Forms.Label()
        Me.lblC02 = New System.Windows.Forms.Label()
        Me.txtC02 = New System.Windows.Forms.TextBox()
        Me.txtKW = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtDay2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtDay1 = New System.Windows.Forms.TextBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.LabWarehouse = New System.Windows.Forms.Label()
        Me.ComboWarehouse = New System.Windows.Forms.ComboBox()
        Me.ckPrnPs = New System.Windows.Forms.CheckBox()
        Me.rbC02 = New System.Windows.Forms.RadioButton()
        Me.rbC04 = New System.Windows.Forms.RadioButton()
        Me.LabC04 = New System.Windows.Forms.Label()
        Me.txtC04 = New System.Windows.Forms.TextBox()
        Me.cKprn0 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComTypeIn = New System.Windows.Forms.ComboBox()
        Me.LabPrnType = New System.Windows.Forms.Label()
        Me.ComboPrnType = New System.Windows.Forms.ComboBox()
        Me.lkSort = New System.Windows.Forms.LinkLabel()
        Me.ComboSort = New System.Windows.Forms.ComboBox()
        Me.ck1 = New System.Windows.Forms.CheckBox()
        Me.LabC23 = New System.Windows.Forms.Label()
        Me.ComboC23 = New System.Windows.Forms.ComboBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboType = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'LabC02
        '
        Me.LabC02.BackColor = System.Drawing.Color.Transparent
        Me.LabC02.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC02.ForeColor = System.Drawing.Color.Black
        Me.LabC02.Location = New System.Drawing.Point(118, 157)
        Me.LabC02.Name = "LabC02"
        Me.LabC02.Size = New System.Drawing.Size(180, 24)
        Me.LabC02.TabIndex = 404
        Me.LabC02.Text = "廠商名稱"
        Me.LabC02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblC02
        '
        Me.lblC02.BackColor = System.Drawing.Color.Transparent
        Me.lblC02.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC02.ForeColor = System.Drawing.Color.Black
        Me.lblC02.Location = New System.Drawing.Point(26, 130)
        Me.lblC02.Name = "lblC02"
        Me.lblC02.Size = New System.Drawing.Size(80, 24)
        Me.lblC02.TabIndex = 402
        Me.lblC02.Text = "廠商代號"
        Me.lblC02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC02
        '
        Me.txtC02.Location = New System.Drawing.Point(118, 131)
        Me.txtC02.Name = "txtC02"
        Me.txtC02.Size = New System.Drawing.Size(180, 22)
        Me.txtC02.TabIndex = 403
        '
        'txtKW
        '
        Me.txtKW.Location = New System.Drawing.Point(114, 217)
        Me.txtKW.Name = "txtKW"
        Me.txtKW.Size = New System.Drawing.Size(180, 22)
        Me.txtKW.TabIndex = 401
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(22, 216)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 24)
        Me.Label1.TabIndex = 399
        Me.Label1.Text = "關鍵字"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(114, 241)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(214, 24)
        Me.Label3.TabIndex = 400
        Me.Label3.Text = "(廠商名稱、電話、單號、備註)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel1.Location = New System.Drawing.Point(28, 526)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(62, 24)
        Me.LinkLabel1.TabIndex = 398
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "說明?"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(22, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 24)
        Me.Label2.TabIndex = 394
        Me.Label2.Text = "日期迄"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDay2
        '
        Me.TxtDay2.Location = New System.Drawing.Point(114, 76)
        Me.TxtDay2.Name = "TxtDay2"
        Me.TxtDay2.Size = New System.Drawing.Size(180, 22)
        Me.TxtDay2.TabIndex = 395
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(22, 42)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 24)
        Me.Label9.TabIndex = 392
        Me.Label9.Text = "日期起"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDay1
        '
        Me.TxtDay1.Location = New System.Drawing.Point(114, 43)
        Me.TxtDay1.Name = "TxtDay1"
        Me.TxtDay1.Size = New System.Drawing.Size(180, 22)
        Me.TxtDay1.TabIndex = 393
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(28, 510)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(261, 32)
        Me.ProgressBar1.TabIndex = 391
        Me.ProgressBar1.Visible = False
        '
        'LabWarehouse
        '
        Me.LabWarehouse.BackColor = System.Drawing.Color.Transparent
        Me.LabWarehouse.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabWarehouse.ForeColor = System.Drawing.Color.Black
        Me.LabWarehouse.Location = New System.Drawing.Point(22, 9)
        Me.LabWarehouse.Name = "LabWarehouse"
        Me.LabWarehouse.Size = New System.Drawing.Size(80, 24)
        Me.LabWarehouse.TabIndex = 423
        Me.LabWarehouse.Text = "據點"
        Me.LabWarehouse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboWarehouse
        '
        Me.ComboWarehouse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboWarehouse.FormattingEnabled = True
        Me.ComboWarehouse.Location = New System.Drawing.Point(114, 9)
        Me.ComboWarehouse.Name = "ComboWarehouse"
        Me.ComboWarehouse.Size = New System.Drawing.Size(180, 24)
        Me.ComboWarehouse.TabIndex = 422
        '
        'ckPrnPs
        '
        Me.ckPrnPs.BackColor = System.Drawing.Color.Transparent
        Me.ckPrnPs.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPrnPs.Location = New System.Drawing.Point(112, 420)
        Me.ckPrnPs.Name = "ckPrnPs"
        Me.ckPrnPs.Size = New System.Drawing.Size(111, 30)
        Me.ckPrnPs.TabIndex = 425
        Me.ckPrnPs.Text = "列印備註"
        Me.ckPrnPs.UseVisualStyleBackColor = False
        '
        'rbC02
        '
        Me.rbC02.BackColor = System.Drawing.Color.Transparent
        Me.rbC02.Checked = True
        Me.rbC02.Location = New System.Drawing.Point(114, 102)
        Me.rbC02.Name = "rbC02"
        Me.rbC02.Size = New System.Drawing.Size(66, 28)
        Me.rbC02.TabIndex = 439
        Me.rbC02.TabStop = True
        Me.rbC02.Text = "廠商"
        Me.rbC02.UseVisualStyleBackColor = False
        '
        'rbC04
        '
        Me.rbC04.BackColor = System.Drawing.Color.Transparent
        Me.rbC04.Location = New System.Drawing.Point(198, 102)
        Me.rbC04.Name = "rbC04"
        Me.rbC04.Size = New System.Drawing.Size(66, 28)
        Me.rbC04.TabIndex = 438
        Me.rbC04.Text = "顧客"
        Me.rbC04.UseVisualStyleBackColor = False
        '
        'LabC04
        '
        Me.LabC04.BackColor = System.Drawing.Color.Transparent
        Me.LabC04.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC04.ForeColor = System.Drawing.Color.Black
        Me.LabC04.Location = New System.Drawing.Point(118, 156)
        Me.LabC04.Name = "LabC04"
        Me.LabC04.Size = New System.Drawing.Size(180, 24)
        Me.LabC04.TabIndex = 437
        Me.LabC04.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtC04
        '
        Me.txtC04.Location = New System.Drawing.Point(118, 131)
        Me.txtC04.Name = "txtC04"
        Me.txtC04.Size = New System.Drawing.Size(180, 22)
        Me.txtC04.TabIndex = 436
        '
        'cKprn0
        '
        Me.cKprn0.BackColor = System.Drawing.Color.Transparent
        Me.cKprn0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cKprn0.Location = New System.Drawing.Point(111, 448)
        Me.cKprn0.Name = "cKprn0"
        Me.cKprn0.Size = New System.Drawing.Size(168, 30)
        Me.cKprn0.TabIndex = 440
        Me.cKprn0.Text = "列印應付金額為零"
        Me.cKprn0.UseVisualStyleBackColor = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(118, 193)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(107, 20)
        Me.CheckBox1.TabIndex = 441
        Me.CheckBox1.Text = "含進貨退回"
        Me.CheckBox1.UseVisualStyleBackColor = False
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
        Me.Button2.Location = New System.Drawing.Point(206, 511)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(87, 32)
        Me.Button2.TabIndex = 443
        Me.Button2.Text = "關閉"
        Me.Button2.UseVisualStyleBackColor = False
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
        Me.Button1.Location = New System.Drawing.Point(113, 511)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(87, 32)
        Me.Button1.TabIndex = 442
        Me.Button1.Text = "列印"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(20, 269)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 22)
        Me.Label4.TabIndex = 564
        Me.Label4.Text = "帳款類別"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComTypeIn
        '
        Me.ComTypeIn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComTypeIn.FormattingEnabled = True
        Me.ComTypeIn.Location = New System.Drawing.Point(114, 269)
        Me.ComTypeIn.Name = "ComTypeIn"
        Me.ComTypeIn.Size = New System.Drawing.Size(202, 24)
        Me.ComTypeIn.TabIndex = 563
        '
        'LabPrnType
        '
        Me.LabPrnType.BackColor = System.Drawing.Color.Transparent
        Me.LabPrnType.ForeColor = System.Drawing.Color.Black
        Me.LabPrnType.Location = New System.Drawing.Point(19, 329)
        Me.LabPrnType.Name = "LabPrnType"
        Me.LabPrnType.Size = New System.Drawing.Size(88, 22)
        Me.LabPrnType.TabIndex = 566
        Me.LabPrnType.Text = "列印格式"
        Me.LabPrnType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboPrnType
        '
        Me.ComboPrnType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPrnType.FormattingEnabled = True
        Me.ComboPrnType.Location = New System.Drawing.Point(113, 329)
        Me.ComboPrnType.Name = "ComboPrnType"
        Me.ComboPrnType.Size = New System.Drawing.Size(202, 24)
        Me.ComboPrnType.TabIndex = 565
        '
        'lkSort
        '
        Me.lkSort.BackColor = System.Drawing.Color.Transparent
        Me.lkSort.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lkSort.Location = New System.Drawing.Point(2, 360)
        Me.lkSort.Name = "lkSort"
        Me.lkSort.Size = New System.Drawing.Size(99, 25)
        Me.lkSort.TabIndex = 632
        Me.lkSort.TabStop = True
        Me.lkSort.Text = "排序方式A~Z"
        Me.lkSort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboSort
        '
        Me.ComboSort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSort.FormattingEnabled = True
        Me.ComboSort.Location = New System.Drawing.Point(113, 360)
        Me.ComboSort.Name = "ComboSort"
        Me.ComboSort.Size = New System.Drawing.Size(202, 24)
        Me.ComboSort.TabIndex = 631
        '
        'ck1
        '
        Me.ck1.BackColor = System.Drawing.Color.Transparent
        Me.ck1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ck1.Location = New System.Drawing.Point(111, 474)
        Me.ck1.Name = "ck1"
        Me.ck1.Size = New System.Drawing.Size(186, 30)
        Me.ck1.TabIndex = 633
        Me.ck1.Text = "列印廠商發票與單號"
        Me.ck1.UseVisualStyleBackColor = False
        '
        'LabC23
        '
        Me.LabC23.BackColor = System.Drawing.Color.Transparent
        Me.LabC23.ForeColor = System.Drawing.Color.Black
        Me.LabC23.Location = New System.Drawing.Point(19, 390)
        Me.LabC23.Name = "LabC23"
        Me.LabC23.Size = New System.Drawing.Size(88, 22)
        Me.LabC23.TabIndex = 635
        Me.LabC23.Text = "進貨發票"
        Me.LabC23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC23
        '
        Me.ComboC23.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC23.FormattingEnabled = True
        Me.ComboC23.Location = New System.Drawing.Point(113, 390)
        Me.ComboC23.Name = "ComboC23"
        Me.ComboC23.Size = New System.Drawing.Size(202, 24)
        Me.ComboC23.TabIndex = 634
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinkLabel2.Location = New System.Drawing.Point(3, 131)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(99, 25)
        Me.LinkLabel2.TabIndex = 636
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "顧客代碼"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(19, 299)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 22)
        Me.Label5.TabIndex = 640
        Me.Label5.Text = "立帳單據"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboType
        '
        Me.ComboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboType.FormattingEnabled = True
        Me.ComboType.Location = New System.Drawing.Point(113, 299)
        Me.ComboType.Name = "ComboType"
        Me.ComboType.Size = New System.Drawing.Size(202, 24)
        Me.ComboType.TabIndex = 639
        '
        'prnAPLIst
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(340, 561)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboType)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.LabC23)
        Me.Controls.Add(Me.ComboC23)
        Me.Controls.Add(Me.ck1)
        Me.Controls.Add(Me.lkSort)
        Me.Controls.Add(Me.ComboSort)
        Me.Controls.Add(Me.LabPrnType)
        Me.Controls.Add(Me.ComboPrnType)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComTypeIn)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.cKprn0)
        Me.Controls.Add(Me.rbC02)
        Me.Controls.Add(Me.rbC04)
        Me.Controls.Add(Me.ckPrnPs)
        Me.Controls.Add(Me.LabWarehouse)
        Me.Controls.Add(Me.ComboWarehouse)
        Me.Controls.Add(Me.txtKW)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtDay2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtDay1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.LabC02)
        Me.Controls.Add(Me.txtC04)
        Me.Controls.Add(Me.LabC04)
        Me.Controls.Add(Me.lblC02)
        Me.Controls.Add(Me.txtC02)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "prnAPLIst"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "應付帳款表"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events.
    ''' </summary>
    Friend WithEvents LabC02 As System.Windows.Forms.Label
    Friend WithEvents lblC02 As System.Windows.Forms.Label
    Friend WithEvents txtC02 As System.Windows.Forms.TextBox
    Friend WithEvents txtKW As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtDay2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtDay1 As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents LabWarehouse As System.Windows.Forms.Label
    Friend WithEvents ComboWarehouse As System.Windows.Forms.ComboBox
    Friend WithEvents ckPrnPs As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' rbC02 starts checked. txtC04 and LabC04 sit at nearly the same position as txtC02 and
    ''' LabC02.
    ''' </summary>
    Friend WithEvents rbC02 As System.Windows.Forms.RadioButton
    Friend WithEvents rbC04 As System.Windows.Forms.RadioButton
    Friend WithEvents LabC04 As System.Windows.Forms.Label
    Friend WithEvents txtC04 As System.Windows.Forms.TextBox
    Friend WithEvents cKprn0 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComTypeIn As System.Windows.Forms.ComboBox
    Friend WithEvents LabPrnType As System.Windows.Forms.Label
    Friend WithEvents ComboPrnType As System.Windows.Forms.ComboBox
    Friend WithEvents lkSort As System.Windows.Forms.LinkLabel
    Friend WithEvents ComboSort As System.Windows.Forms.ComboBox
    Friend WithEvents ck1 As System.Windows.Forms.CheckBox
    Friend WithEvents LabC23 As System.Windows.Forms.Label
    Friend WithEvents ComboC23 As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboType As System.Windows.Forms.ComboBox
End Class
