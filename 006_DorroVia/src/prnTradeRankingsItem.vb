' Lays out a fixed-border dialog, centred on its parent, that gathers filters for a product sales
' ranking printout: site, date range, staff member, number of ranks, customer, category, product,
' vendor and a list selection. InitializeComponent creates every control, sets its position and
' defaults, and adds it to the form between SuspendLayout and ResumeLayout so layout runs once.
' The constructor calls it, so every WithEvents field stays Nothing until construction finishes.
' Ranking defaults to quantity, the rank count to 30, and the progress bar starts hidden.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class prnTradeRankingsItem
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtDay2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtDay1 As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents LabC As System.Windows.Forms.Label
    Friend WithEvents TxtC As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboEmp As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtItem As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TL As System.Windows.Forms.Label
    Friend WithEvents txtNo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' rb1 and rb2 sit directly on the form, so checking one unchecks the other, and rb1 starts
    ''' checked.
    ''' </summary>
    Friend WithEvents rb2 As System.Windows.Forms.RadioButton
    Friend WithEvents rb1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboType As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents TxtC02 As System.Windows.Forms.TextBox
    Friend WithEvents lblC02 As System.Windows.Forms.Label
    Friend WithEvents LabWarehouse As System.Windows.Forms.Label
    Friend WithEvents ComboWarehouse As System.Windows.Forms.ComboBox
    Friend WithEvents ComboLIST As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents LinkLabType As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtType As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Txtitem2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These two exclusion options are independent check boxes, and both start unchecked.
    ''' </summary>
    Friend WithEvents CkRevomeZero As CheckBox
    Friend WithEvents CkRevomeZero1 As CheckBox
    Friend WithEvents LinkLabel3 As LinkLabel

    Dim cPrnNum As String
    Private Const nMaxLine As Integer = 46

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Base disposal sits in Finally so it still runs if releasing the component container
        ' throws; the container is released only on explicit disposal, not during finalization.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtDay2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtDay1 = New System.Windows.Forms.TextBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.LabC = New System.Windows.Forms.Label()
        Me.TxtC = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboEmp = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtItem = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TL = New System.Windows.Forms.Label()
        Me.txtNo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.rb2 = New System.Windows.Forms.RadioButton()
        Me.rb1 = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboType = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TxtC02 = New System.Windows.Forms.TextBox()
        Me.lblC02 = New System.Windows.Forms.Label()
        Me.LabWarehouse = New System.Windows.Forms.Label()
        Me.ComboWarehouse = New System.Windows.Forms.ComboBox()
        Me.ComboLIST = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LinkLabType = New System.Windows.Forms.LinkLabel()
        Me.TxtType = New System.Windows.Forms.TextBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Txtitem2 = New System.Windows.Forms.TextBox()
        Me.CkRevomeZero = New System.Windows.Forms.CheckBox()
        Me.CkRevomeZero1 = New System.Windows.Forms.CheckBox()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(221, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 24)
        Me.Label2.TabIndex = 357
        Me.Label2.Text = "~"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDay2
        '
        Me.TxtDay2.Location = New System.Drawing.Point(243, 44)
        Me.TxtDay2.Name = "TxtDay2"
        Me.TxtDay2.Size = New System.Drawing.Size(107, 22)
        Me.TxtDay2.TabIndex = 358
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(19, 44)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 24)
        Me.Label9.TabIndex = 355
        Me.Label9.Text = "日期區間"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDay1
        '
        Me.TxtDay1.Location = New System.Drawing.Point(110, 44)
        Me.TxtDay1.Name = "TxtDay1"
        Me.TxtDay1.Size = New System.Drawing.Size(107, 22)
        Me.TxtDay1.TabIndex = 356
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(4, 409)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(387, 32)
        Me.ProgressBar1.TabIndex = 354
        Me.ProgressBar1.Visible = False
        '
        'LabC
        '
        Me.LabC.BackColor = System.Drawing.Color.Transparent
        Me.LabC.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC.ForeColor = System.Drawing.Color.Black
        Me.LabC.Location = New System.Drawing.Point(271, 141)
        Me.LabC.Name = "LabC"
        Me.LabC.Size = New System.Drawing.Size(135, 24)
        Me.LabC.TabIndex = 371
        Me.LabC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtC
        '
        Me.TxtC.Location = New System.Drawing.Point(110, 141)
        Me.TxtC.Name = "TxtC"
        Me.TxtC.Size = New System.Drawing.Size(155, 22)
        Me.TxtC.TabIndex = 370
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(19, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 24)
        Me.Label3.TabIndex = 368
        Me.Label3.Text = "服務員"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboEmp
        '
        Me.ComboEmp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboEmp.FormattingEnabled = True
        Me.ComboEmp.Location = New System.Drawing.Point(110, 77)
        Me.ComboEmp.Name = "ComboEmp"
        Me.ComboEmp.Size = New System.Drawing.Size(156, 24)
        Me.ComboEmp.TabIndex = 367
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(19, 141)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 24)
        Me.Label5.TabIndex = 369
        Me.Label5.Text = "顧客"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtItem
        '
        Me.TxtItem.Location = New System.Drawing.Point(110, 205)
        Me.TxtItem.Name = "TxtItem"
        Me.TxtItem.Size = New System.Drawing.Size(155, 22)
        Me.TxtItem.TabIndex = 373
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(19, 204)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 24)
        Me.Label1.TabIndex = 372
        Me.Label1.Text = "商品"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TL
        '
        Me.TL.BackColor = System.Drawing.Color.Transparent
        Me.TL.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TL.ForeColor = System.Drawing.Color.Black
        Me.TL.Location = New System.Drawing.Point(107, 236)
        Me.TL.Name = "TL"
        Me.TL.Size = New System.Drawing.Size(143, 25)
        Me.TL.TabIndex = 376
        Me.TL.Text = "商品代號"
        Me.TL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNo
        '
        Me.txtNo.Location = New System.Drawing.Point(110, 111)
        Me.txtNo.Name = "txtNo"
        Me.txtNo.Size = New System.Drawing.Size(155, 22)
        Me.txtNo.TabIndex = 368
        Me.txtNo.Text = "30"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(19, 111)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 24)
        Me.Label4.TabIndex = 378
        Me.Label4.Text = "排行名次"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(4, 340)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 24)
        Me.Label6.TabIndex = 380
        Me.Label6.Text = "排行依據"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rb2
        '
        Me.rb2.BackColor = System.Drawing.Color.Transparent
        Me.rb2.Location = New System.Drawing.Point(209, 344)
        Me.rb2.Name = "rb2"
        Me.rb2.Size = New System.Drawing.Size(93, 20)
        Me.rb2.TabIndex = 382
        Me.rb2.Text = "銷售額"
        Me.rb2.UseVisualStyleBackColor = False
        '
        'rb1
        '
        Me.rb1.BackColor = System.Drawing.Color.Transparent
        Me.rb1.Checked = True
        Me.rb1.Location = New System.Drawing.Point(110, 344)
        Me.rb1.Name = "rb1"
        Me.rb1.Size = New System.Drawing.Size(93, 20)
        Me.rb1.TabIndex = 381
        Me.rb1.TabStop = True
        Me.rb1.Text = "銷售量"
        Me.rb1.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(19, 173)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 24)
        Me.Label7.TabIndex = 384
        Me.Label7.Text = "商品分類"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboType
        '
        Me.ComboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboType.FormattingEnabled = True
        Me.ComboType.Location = New System.Drawing.Point(110, 173)
        Me.ComboType.Name = "ComboType"
        Me.ComboType.Size = New System.Drawing.Size(156, 24)
        Me.ComboType.TabIndex = 371
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(19, 268)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(80, 24)
        Me.Label33.TabIndex = 385
        Me.Label33.Text = "廠商"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC02
        '
        Me.TxtC02.Location = New System.Drawing.Point(110, 268)
        Me.TxtC02.Name = "TxtC02"
        Me.TxtC02.Size = New System.Drawing.Size(156, 22)
        Me.TxtC02.TabIndex = 374
        '
        'lblC02
        '
        Me.lblC02.BackColor = System.Drawing.Color.Transparent
        Me.lblC02.ForeColor = System.Drawing.Color.Navy
        Me.lblC02.Location = New System.Drawing.Point(269, 267)
        Me.lblC02.Name = "lblC02"
        Me.lblC02.Size = New System.Drawing.Size(135, 24)
        Me.lblC02.TabIndex = 387
        Me.lblC02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabWarehouse
        '
        Me.LabWarehouse.BackColor = System.Drawing.Color.Transparent
        Me.LabWarehouse.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabWarehouse.ForeColor = System.Drawing.Color.Black
        Me.LabWarehouse.Location = New System.Drawing.Point(19, 11)
        Me.LabWarehouse.Name = "LabWarehouse"
        Me.LabWarehouse.Size = New System.Drawing.Size(80, 24)
        Me.LabWarehouse.TabIndex = 419
        Me.LabWarehouse.Text = "據點"
        Me.LabWarehouse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboWarehouse
        '
        Me.ComboWarehouse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboWarehouse.FormattingEnabled = True
        Me.ComboWarehouse.Location = New System.Drawing.Point(110, 11)
        Me.ComboWarehouse.Name = "ComboWarehouse"
        Me.ComboWarehouse.Size = New System.Drawing.Size(156, 24)
        Me.ComboWarehouse.TabIndex = 418
        '
        'ComboLIST
        '
        Me.ComboLIST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLIST.FormattingEnabled = True
        Me.ComboLIST.Location = New System.Drawing.Point(110, 304)
        Me.ComboLIST.Name = "ComboLIST"
        Me.ComboLIST.Size = New System.Drawing.Size(156, 24)
        Me.ComboLIST.TabIndex = 421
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
        Me.Button2.Location = New System.Drawing.Point(274, 408)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(87, 32)
        Me.Button2.TabIndex = 423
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
        Me.Button1.Location = New System.Drawing.Point(178, 408)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(87, 32)
        Me.Button1.TabIndex = 422
        Me.Button1.Text = "列印"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'LinkLabType
        '
        Me.LinkLabType.AutoSize = True
        Me.LinkLabType.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabType.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabType.Location = New System.Drawing.Point(270, 178)
        Me.LinkLabType.Name = "LinkLabType"
        Me.LinkLabType.Size = New System.Drawing.Size(40, 16)
        Me.LinkLabType.TabIndex = 469
        Me.LinkLabType.TabStop = True
        Me.LinkLabType.Text = "多選"
        Me.LinkLabType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtType
        '
        Me.TxtType.Location = New System.Drawing.Point(324, 176)
        Me.TxtType.Name = "TxtType"
        Me.TxtType.Size = New System.Drawing.Size(67, 22)
        Me.TxtType.TabIndex = 468
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel2.Location = New System.Drawing.Point(271, 208)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(40, 16)
        Me.LinkLabel2.TabIndex = 470
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "多選"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txtitem2
        '
        Me.Txtitem2.Location = New System.Drawing.Point(324, 206)
        Me.Txtitem2.Name = "Txtitem2"
        Me.Txtitem2.Size = New System.Drawing.Size(67, 22)
        Me.Txtitem2.TabIndex = 471
        '
        'CkRevomeZero
        '
        Me.CkRevomeZero.BackColor = System.Drawing.Color.Transparent
        Me.CkRevomeZero.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.CkRevomeZero.ForeColor = System.Drawing.Color.Black
        Me.CkRevomeZero.Location = New System.Drawing.Point(110, 377)
        Me.CkRevomeZero.Name = "CkRevomeZero"
        Me.CkRevomeZero.Size = New System.Drawing.Size(149, 25)
        Me.CkRevomeZero.TabIndex = 472
        Me.CkRevomeZero.Text = "排除銷售量為0"
        Me.CkRevomeZero.UseVisualStyleBackColor = False
        '
        'CkRevomeZero1
        '
        Me.CkRevomeZero1.BackColor = System.Drawing.Color.Transparent
        Me.CkRevomeZero1.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.CkRevomeZero1.ForeColor = System.Drawing.Color.Black
        Me.CkRevomeZero1.Location = New System.Drawing.Point(242, 377)
        Me.CkRevomeZero1.Name = "CkRevomeZero1"
        Me.CkRevomeZero1.Size = New System.Drawing.Size(149, 25)
        Me.CkRevomeZero1.TabIndex = 473
        Me.CkRevomeZero1.Text = "排除庫存為0"
        Me.CkRevomeZero1.UseVisualStyleBackColor = False
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel3.Location = New System.Drawing.Point(30, 306)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(74, 20)
        Me.LinkLabel3.TabIndex = 514
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "商品篩選"
        '
        'prnTradeRankingsItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(400, 449)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.CkRevomeZero1)
        Me.Controls.Add(Me.CkRevomeZero)
        Me.Controls.Add(Me.Txtitem2)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.LinkLabType)
        Me.Controls.Add(Me.TxtType)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ComboLIST)
        Me.Controls.Add(Me.LabWarehouse)
        Me.Controls.Add(Me.ComboWarehouse)
        Me.Controls.Add(Me.lblC02)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.TxtC02)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ComboType)
        Me.Controls.Add(Me.rb2)
        Me.Controls.Add(Me.rb1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtNo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TL)
        Me.Controls.Add(Me.TxtItem)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabC)
        Me.Controls.Add(Me.TxtC)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboEmp)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtDay2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtDay1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "prnTradeRankingsItem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "商品銷售排行榜"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
