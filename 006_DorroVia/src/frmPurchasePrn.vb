' Windows Forms designer half of a purchase-detail print dialog. It builds two panels on the form.
' The print panel holds print format, print mode, order number or date range, unit-price mode,
' product sort order, two note check boxes, Print and Close buttons, and a hidden progress bar and
' "sending" label. The mail panel holds the supplier email box and a send button. The private
' fields above InitializeComponent keep print and mail state for the form's other partial code;
' nothing here reads them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPurchasePrn
    Inherits System.Windows.Forms.Form

    Dim cPrnNum As String
    ''' <summary>
    ''' Starts at 34; only this initial value is set here.
    ''' </summary>
    Dim nMaxLine As Integer = 34
    Dim nManLine As Integer = 3
    Dim strMail As String = ""
    Dim strC02 As String = ""
    Dim Orderby As String = ""
    ''' <summary>
    ''' Starts True; only this initial value is set here.
    ''' </summary>
    Dim EXEC1 As Boolean = True
    Dim bolSendMail1 As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes base Dispose run even if disposing the component container throws.
        Try
            ' When disposing is False, Dispose was called from the finalizer, so managed
            ' components are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意:  以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboAmtType = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lkMailSet = New System.Windows.Forms.LinkLabel()
        Me.btnSendMail = New System.Windows.Forms.Button()
        Me.lblSend = New System.Windows.Forms.Label()
        Me.panMail = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtMail = New System.Windows.Forms.TextBox()
        Me.panPrn = New System.Windows.Forms.Panel()
        Me.ComboC796 = New System.Windows.Forms.ComboBox()
        Me.lblC796 = New System.Windows.Forms.Label()
        Me.LinkLabelC796 = New System.Windows.Forms.LinkLabel()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.ComboOrder = New System.Windows.Forms.ComboBox()
        Me.LKC02 = New System.Windows.Forms.LinkLabel()
        Me.lblno = New System.Windows.Forms.Label()
        Me.TxtNo = New System.Windows.Forms.TextBox()
        Me.lblday = New System.Windows.Forms.Label()
        Me.lblD = New System.Windows.Forms.Label()
        Me.txtD2 = New System.Windows.Forms.TextBox()
        Me.txtD1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboprnType = New System.Windows.Forms.ComboBox()
        Me.panMail.SuspendLayout()
        Me.panPrn.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(29, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 24)
        Me.Label3.TabIndex = 379
        Me.Label3.Text = "單價列印方式"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboAmtType
        '
        Me.ComboAmtType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAmtType.FormattingEnabled = True
        Me.ComboAmtType.Location = New System.Drawing.Point(152, 94)
        Me.ComboAmtType.Name = "ComboAmtType"
        Me.ComboAmtType.Size = New System.Drawing.Size(180, 24)
        Me.ComboAmtType.TabIndex = 378
        '
        'Button2
        '
        Me.Button2.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(244, 177)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(87, 32)
        Me.Button2.TabIndex = 374
        Me.Button2.Text = "關閉"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(151, 178)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(87, 32)
        Me.Button1.TabIndex = 373
        Me.Button1.Text = "列印"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(15, 183)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(317, 32)
        Me.ProgressBar1.TabIndex = 375
        Me.ProgressBar1.Visible = False
        '
        'lkMailSet
        '
        Me.lkMailSet.BackColor = System.Drawing.Color.Transparent
        Me.lkMailSet.LinkColor = System.Drawing.Color.Blue
        Me.lkMailSet.Location = New System.Drawing.Point(103, 95)
        Me.lkMailSet.Name = "lkMailSet"
        Me.lkMailSet.Size = New System.Drawing.Size(110, 24)
        Me.lkMailSet.TabIndex = 616
        Me.lkMailSet.TabStop = True
        Me.lkMailSet.Text = "Email 傳送設定"
        '
        'btnSendMail
        '
        Me.btnSendMail.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnSendMail.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSendMail.FlatAppearance.BorderSize = 0
        Me.btnSendMail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSendMail.ForeColor = System.Drawing.Color.Black
        Me.btnSendMail.Location = New System.Drawing.Point(219, 83)
        Me.btnSendMail.Name = "btnSendMail"
        Me.btnSendMail.Size = New System.Drawing.Size(112, 36)
        Me.btnSendMail.TabIndex = 615
        Me.btnSendMail.Text = "傳送給廠商"
        Me.btnSendMail.UseVisualStyleBackColor = True
        '
        'lblSend
        '
        Me.lblSend.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblSend.Location = New System.Drawing.Point(114, 190)
        Me.lblSend.Name = "lblSend"
        Me.lblSend.Size = New System.Drawing.Size(124, 19)
        Me.lblSend.TabIndex = 617
        Me.lblSend.Text = "採購單傳送中..."
        Me.lblSend.Visible = False
        '
        'panMail
        '
        Me.panMail.BackColor = System.Drawing.Color.Transparent
        Me.panMail.Controls.Add(Me.Label1)
        Me.panMail.Controls.Add(Me.txtMail)
        Me.panMail.Controls.Add(Me.btnSendMail)
        Me.panMail.Controls.Add(Me.lkMailSet)
        Me.panMail.Location = New System.Drawing.Point(9, 266)
        Me.panMail.Name = "panMail"
        Me.panMail.Size = New System.Drawing.Size(349, 126)
        Me.panMail.TabIndex = 618
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(10, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(133, 24)
        Me.Label1.TabIndex = 617
        Me.Label1.Text = "廠商EMail地址"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMail
        '
        Me.txtMail.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMail.Location = New System.Drawing.Point(13, 45)
        Me.txtMail.Multiline = True
        Me.txtMail.Name = "txtMail"
        Me.txtMail.Size = New System.Drawing.Size(329, 32)
        Me.txtMail.TabIndex = 618
        '
        'panPrn
        '
        Me.panPrn.BackColor = System.Drawing.Color.Transparent
        Me.panPrn.Controls.Add(Me.ComboC796)
        Me.panPrn.Controls.Add(Me.lblC796)
        Me.panPrn.Controls.Add(Me.LinkLabelC796)
        Me.panPrn.Controls.Add(Me.lblSend)
        Me.panPrn.Controls.Add(Me.CheckBox2)
        Me.panPrn.Controls.Add(Me.CheckBox1)
        Me.panPrn.Controls.Add(Me.ComboOrder)
        Me.panPrn.Controls.Add(Me.LKC02)
        Me.panPrn.Controls.Add(Me.lblno)
        Me.panPrn.Controls.Add(Me.TxtNo)
        Me.panPrn.Controls.Add(Me.lblday)
        Me.panPrn.Controls.Add(Me.lblD)
        Me.panPrn.Controls.Add(Me.txtD2)
        Me.panPrn.Controls.Add(Me.txtD1)
        Me.panPrn.Controls.Add(Me.Label2)
        Me.panPrn.Controls.Add(Me.ComboprnType)
        Me.panPrn.Controls.Add(Me.ComboAmtType)
        Me.panPrn.Controls.Add(Me.Button2)
        Me.panPrn.Controls.Add(Me.Label3)
        Me.panPrn.Controls.Add(Me.Button1)
        Me.panPrn.Controls.Add(Me.ProgressBar1)
        Me.panPrn.Location = New System.Drawing.Point(9, 8)
        Me.panPrn.Name = "panPrn"
        Me.panPrn.Size = New System.Drawing.Size(349, 226)
        Me.panPrn.TabIndex = 619
        '
        'ComboC796
        '
        Me.ComboC796.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC796.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC796.FormattingEnabled = True
        Me.ComboC796.Location = New System.Drawing.Point(153, 6)
        Me.ComboC796.Name = "ComboC796"
        Me.ComboC796.Size = New System.Drawing.Size(131, 24)
        Me.ComboC796.TabIndex = 653
        '
        'lblC796
        '
        Me.lblC796.BackColor = System.Drawing.Color.Transparent
        Me.lblC796.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC796.ForeColor = System.Drawing.Color.Black
        Me.lblC796.Location = New System.Drawing.Point(45, 7)
        Me.lblC796.Name = "lblC796"
        Me.lblC796.Size = New System.Drawing.Size(96, 21)
        Me.lblC796.TabIndex = 654
        Me.lblC796.Text = "列印格式"
        Me.lblC796.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabelC796
        '
        Me.LinkLabelC796.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabelC796.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelC796.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelC796.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabelC796.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelC796.Location = New System.Drawing.Point(290, 6)
        Me.LinkLabelC796.Name = "LinkLabelC796"
        Me.LinkLabelC796.Size = New System.Drawing.Size(42, 21)
        Me.LinkLabelC796.TabIndex = 655
        Me.LinkLabelC796.TabStop = True
        Me.LinkLabelC796.Text = "設定"
        Me.LinkLabelC796.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(224, 153)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(66, 20)
        Me.CheckBox2.TabIndex = 619
        Me.CheckBox2.Text = "備註3"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(152, 153)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(66, 20)
        Me.CheckBox1.TabIndex = 618
        Me.CheckBox1.Text = "備註2"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'ComboOrder
        '
        Me.ComboOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboOrder.FormattingEnabled = True
        Me.ComboOrder.Location = New System.Drawing.Point(152, 123)
        Me.ComboOrder.Name = "ComboOrder"
        Me.ComboOrder.Size = New System.Drawing.Size(179, 24)
        Me.ComboOrder.TabIndex = 445
        '
        'LKC02
        '
        Me.LKC02.BackColor = System.Drawing.Color.Transparent
        Me.LKC02.ForeColor = System.Drawing.Color.Black
        Me.LKC02.LinkColor = System.Drawing.Color.Navy
        Me.LKC02.Location = New System.Drawing.Point(32, 126)
        Me.LKC02.Name = "LKC02"
        Me.LKC02.Size = New System.Drawing.Size(108, 21)
        Me.LKC02.TabIndex = 444
        Me.LKC02.TabStop = True
        Me.LKC02.Text = "商品排序A-Z"
        Me.LKC02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblno
        '
        Me.lblno.BackColor = System.Drawing.Color.Transparent
        Me.lblno.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblno.ForeColor = System.Drawing.Color.Black
        Me.lblno.Location = New System.Drawing.Point(26, 64)
        Me.lblno.Name = "lblno"
        Me.lblno.Size = New System.Drawing.Size(111, 24)
        Me.lblno.TabIndex = 387
        Me.lblno.Text = "單號"
        Me.lblno.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtNo
        '
        Me.TxtNo.Location = New System.Drawing.Point(151, 66)
        Me.TxtNo.Name = "TxtNo"
        Me.TxtNo.Size = New System.Drawing.Size(180, 22)
        Me.TxtNo.TabIndex = 388
        '
        'lblday
        '
        Me.lblday.BackColor = System.Drawing.Color.Transparent
        Me.lblday.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblday.ForeColor = System.Drawing.Color.Black
        Me.lblday.Location = New System.Drawing.Point(25, 64)
        Me.lblday.Name = "lblday"
        Me.lblday.Size = New System.Drawing.Size(111, 24)
        Me.lblday.TabIndex = 391
        Me.lblday.Text = "日期"
        Me.lblday.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblD
        '
        Me.lblD.BackColor = System.Drawing.Color.Transparent
        Me.lblD.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblD.ForeColor = System.Drawing.Color.Black
        Me.lblD.Location = New System.Drawing.Point(231, 65)
        Me.lblD.Name = "lblD"
        Me.lblD.Size = New System.Drawing.Size(21, 24)
        Me.lblD.TabIndex = 392
        Me.lblD.Text = "~"
        Me.lblD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtD2
        '
        Me.txtD2.Location = New System.Drawing.Point(252, 66)
        Me.txtD2.Name = "txtD2"
        Me.txtD2.Size = New System.Drawing.Size(79, 22)
        Me.txtD2.TabIndex = 390
        '
        'txtD1
        '
        Me.txtD1.Location = New System.Drawing.Point(150, 66)
        Me.txtD1.Name = "txtD1"
        Me.txtD1.Size = New System.Drawing.Size(79, 22)
        Me.txtD1.TabIndex = 389
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(27, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 24)
        Me.Label2.TabIndex = 384
        Me.Label2.Text = "列印方式"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboprnType
        '
        Me.ComboprnType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboprnType.FormattingEnabled = True
        Me.ComboprnType.Location = New System.Drawing.Point(152, 36)
        Me.ComboprnType.Name = "ComboprnType"
        Me.ComboprnType.Size = New System.Drawing.Size(180, 24)
        Me.ComboprnType.TabIndex = 383
        '
        'frmPurchasePrn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(380, 416)
        Me.Controls.Add(Me.panMail)
        Me.Controls.Add(Me.panPrn)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPurchasePrn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "商品採購明細"
        Me.panMail.ResumeLayout(False)
        Me.panMail.PerformLayout()
        Me.panPrn.ResumeLayout(False)
        Me.panPrn.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' WithEvents lets Handles clauses in the other partial file bind these controls' events. The
    ''' number label and box share a row with the date label and range boxes, so they overlap unless
    ''' one set is hidden.
    ''' </summary>
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboAmtType As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lkMailSet As System.Windows.Forms.LinkLabel
    Friend WithEvents btnSendMail As System.Windows.Forms.Button
    Friend WithEvents lblSend As System.Windows.Forms.Label
    Friend WithEvents panMail As System.Windows.Forms.Panel
    Friend WithEvents panPrn As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMail As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboprnType As System.Windows.Forms.ComboBox
    Friend WithEvents lblno As System.Windows.Forms.Label
    Friend WithEvents TxtNo As System.Windows.Forms.TextBox
    Friend WithEvents lblday As System.Windows.Forms.Label
    Friend WithEvents lblD As System.Windows.Forms.Label
    Friend WithEvents txtD2 As System.Windows.Forms.TextBox
    Friend WithEvents txtD1 As System.Windows.Forms.TextBox
    Friend WithEvents LKC02 As System.Windows.Forms.LinkLabel
    Friend WithEvents ComboOrder As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboC796 As System.Windows.Forms.ComboBox
    Friend WithEvents lblC796 As System.Windows.Forms.Label
    Friend WithEvents LinkLabelC796 As System.Windows.Forms.LinkLabel
End Class
