<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class afrmTestCode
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
        Me.TxtC821 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtC822 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtC823 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtC824 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtC825 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtC826 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtC827 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtC828 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtC829 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtC830 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtC831 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtC832 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtC833 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtC834 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtC835 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtC851 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtC852 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtC853 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtC854 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtC855 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtC856 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TxtC857 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TxtC858 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TxtC859 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TxtC860 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TxtC821
        '
        Me.TxtC821.Location = New System.Drawing.Point(208, 39)
        Me.TxtC821.Name = "TxtC821"
        Me.TxtC821.Size = New System.Drawing.Size(148, 22)
        Me.TxtC821.TabIndex = 400
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(194, 20)
        Me.Label2.TabIndex = 401
        Me.Label2.Text = "銷貨收入"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC822
        '
        Me.TxtC822.Location = New System.Drawing.Point(208, 67)
        Me.TxtC822.Name = "TxtC822"
        Me.TxtC822.Size = New System.Drawing.Size(148, 22)
        Me.TxtC822.TabIndex = 402
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(8, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(194, 20)
        Me.Label1.TabIndex = 403
        Me.Label1.Text = "銷項稅額"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC823
        '
        Me.TxtC823.Location = New System.Drawing.Point(208, 95)
        Me.TxtC823.Name = "TxtC823"
        Me.TxtC823.Size = New System.Drawing.Size(148, 22)
        Me.TxtC823.TabIndex = 404
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(8, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(194, 20)
        Me.Label3.TabIndex = 405
        Me.Label3.Text = "儲值"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC824
        '
        Me.TxtC824.Location = New System.Drawing.Point(208, 123)
        Me.TxtC824.Name = "TxtC824"
        Me.TxtC824.Size = New System.Drawing.Size(148, 22)
        Me.TxtC824.TabIndex = 406
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(8, 123)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(194, 20)
        Me.Label4.TabIndex = 407
        Me.Label4.Text = "回數券"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC825
        '
        Me.TxtC825.Location = New System.Drawing.Point(208, 151)
        Me.TxtC825.Name = "TxtC825"
        Me.TxtC825.Size = New System.Drawing.Size(148, 22)
        Me.TxtC825.TabIndex = 408
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(8, 151)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(194, 20)
        Me.Label5.TabIndex = 409
        Me.Label5.Text = "儲值回饋"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC826
        '
        Me.TxtC826.Location = New System.Drawing.Point(208, 191)
        Me.TxtC826.Name = "TxtC826"
        Me.TxtC826.Size = New System.Drawing.Size(148, 22)
        Me.TxtC826.TabIndex = 410
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(8, 191)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(194, 20)
        Me.Label6.TabIndex = 411
        Me.Label6.Text = "消費回饋"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC827
        '
        Me.TxtC827.Location = New System.Drawing.Point(208, 219)
        Me.TxtC827.Name = "TxtC827"
        Me.TxtC827.Size = New System.Drawing.Size(148, 22)
        Me.TxtC827.TabIndex = 412
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(8, 219)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(194, 20)
        Me.Label7.TabIndex = 413
        Me.Label7.Text = "預收貨款(訂金)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC828
        '
        Me.TxtC828.Location = New System.Drawing.Point(208, 247)
        Me.TxtC828.Name = "TxtC828"
        Me.TxtC828.Size = New System.Drawing.Size(148, 22)
        Me.TxtC828.TabIndex = 414
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(8, 247)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(194, 20)
        Me.Label8.TabIndex = 415
        Me.Label8.Text = "銷貨退回"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC829
        '
        Me.TxtC829.Location = New System.Drawing.Point(208, 275)
        Me.TxtC829.Name = "TxtC829"
        Me.TxtC829.Size = New System.Drawing.Size(148, 22)
        Me.TxtC829.TabIndex = 416
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(8, 275)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(194, 20)
        Me.Label9.TabIndex = 417
        Me.Label9.Text = "服務收入"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC830
        '
        Me.TxtC830.Location = New System.Drawing.Point(208, 303)
        Me.TxtC830.Name = "TxtC830"
        Me.TxtC830.Size = New System.Drawing.Size(148, 22)
        Me.TxtC830.TabIndex = 418
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(8, 303)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(194, 20)
        Me.Label10.TabIndex = 419
        Me.Label10.Text = "運費收入"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC831
        '
        Me.TxtC831.Location = New System.Drawing.Point(208, 331)
        Me.TxtC831.Name = "TxtC831"
        Me.TxtC831.Size = New System.Drawing.Size(148, 22)
        Me.TxtC831.TabIndex = 420
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(8, 331)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(194, 20)
        Me.Label11.TabIndex = 421
        Me.Label11.Text = "營業折扣"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC832
        '
        Me.TxtC832.Location = New System.Drawing.Point(208, 359)
        Me.TxtC832.Name = "TxtC832"
        Me.TxtC832.Size = New System.Drawing.Size(148, 22)
        Me.TxtC832.TabIndex = 422
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(8, 359)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(194, 20)
        Me.Label12.TabIndex = 423
        Me.Label12.Text = "應收帳款"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC833
        '
        Me.TxtC833.Location = New System.Drawing.Point(208, 387)
        Me.TxtC833.Name = "TxtC833"
        Me.TxtC833.Size = New System.Drawing.Size(148, 22)
        Me.TxtC833.TabIndex = 424
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(8, 387)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(194, 20)
        Me.Label13.TabIndex = 425
        Me.Label13.Text = "應付帳款"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC834
        '
        Me.TxtC834.Location = New System.Drawing.Point(208, 415)
        Me.TxtC834.Name = "TxtC834"
        Me.TxtC834.Size = New System.Drawing.Size(148, 22)
        Me.TxtC834.TabIndex = 426
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(8, 415)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(194, 20)
        Me.Label14.TabIndex = 427
        Me.Label14.Text = "進貨費用"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC835
        '
        Me.TxtC835.Location = New System.Drawing.Point(208, 443)
        Me.TxtC835.Name = "TxtC835"
        Me.TxtC835.Size = New System.Drawing.Size(148, 22)
        Me.TxtC835.TabIndex = 428
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(8, 443)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(194, 20)
        Me.Label15.TabIndex = 429
        Me.Label15.Text = "其他費用(進貨其他費用)"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC851
        '
        Me.TxtC851.Location = New System.Drawing.Point(685, 39)
        Me.TxtC851.Name = "TxtC851"
        Me.TxtC851.Size = New System.Drawing.Size(148, 22)
        Me.TxtC851.TabIndex = 430
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(485, 39)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(194, 20)
        Me.Label16.TabIndex = 431
        Me.Label16.Text = "進項稅額"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC852
        '
        Me.TxtC852.Location = New System.Drawing.Point(685, 67)
        Me.TxtC852.Name = "TxtC852"
        Me.TxtC852.Size = New System.Drawing.Size(148, 22)
        Me.TxtC852.TabIndex = 432
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(485, 67)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(194, 20)
        Me.Label17.TabIndex = 433
        Me.Label17.Text = "進貨折扣"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC853
        '
        Me.TxtC853.Location = New System.Drawing.Point(685, 93)
        Me.TxtC853.Name = "TxtC853"
        Me.TxtC853.Size = New System.Drawing.Size(148, 22)
        Me.TxtC853.TabIndex = 434
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(485, 93)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(194, 20)
        Me.Label18.TabIndex = 435
        Me.Label18.Text = "進貨退回"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC854
        '
        Me.TxtC854.Location = New System.Drawing.Point(685, 121)
        Me.TxtC854.Name = "TxtC854"
        Me.TxtC854.Size = New System.Drawing.Size(148, 22)
        Me.TxtC854.TabIndex = 436
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(485, 121)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(194, 20)
        Me.Label19.TabIndex = 437
        Me.Label19.Text = "進貨折讓"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC855
        '
        Me.TxtC855.Location = New System.Drawing.Point(685, 149)
        Me.TxtC855.Name = "TxtC855"
        Me.TxtC855.Size = New System.Drawing.Size(148, 22)
        Me.TxtC855.TabIndex = 438
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(485, 149)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(194, 20)
        Me.Label20.TabIndex = 439
        Me.Label20.Text = "XXXXXX"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC856
        '
        Me.TxtC856.Location = New System.Drawing.Point(685, 177)
        Me.TxtC856.Name = "TxtC856"
        Me.TxtC856.Size = New System.Drawing.Size(148, 22)
        Me.TxtC856.TabIndex = 440
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(485, 177)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(194, 20)
        Me.Label21.TabIndex = 441
        Me.Label21.Text = "整批收款-認列其他支出"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC857
        '
        Me.TxtC857.Location = New System.Drawing.Point(685, 205)
        Me.TxtC857.Name = "TxtC857"
        Me.TxtC857.Size = New System.Drawing.Size(148, 22)
        Me.TxtC857.TabIndex = 442
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(485, 205)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(194, 20)
        Me.Label22.TabIndex = 443
        Me.Label22.Text = "整批付款-認列其他收入"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC858
        '
        Me.TxtC858.Location = New System.Drawing.Point(685, 233)
        Me.TxtC858.Name = "TxtC858"
        Me.TxtC858.Size = New System.Drawing.Size(148, 22)
        Me.TxtC858.TabIndex = 444
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(485, 233)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(194, 20)
        Me.Label23.TabIndex = 445
        Me.Label23.Text = "應收票據"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC859
        '
        Me.TxtC859.Location = New System.Drawing.Point(685, 261)
        Me.TxtC859.Name = "TxtC859"
        Me.TxtC859.Size = New System.Drawing.Size(148, 22)
        Me.TxtC859.TabIndex = 446
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(485, 261)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(194, 20)
        Me.Label24.TabIndex = 447
        Me.Label24.Text = "應付票據"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC860
        '
        Me.TxtC860.Location = New System.Drawing.Point(685, 289)
        Me.TxtC860.Name = "TxtC860"
        Me.TxtC860.Size = New System.Drawing.Size(148, 22)
        Me.TxtC860.TabIndex = 448
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(485, 289)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(194, 20)
        Me.Label25.TabIndex = 449
        Me.Label25.Text = "XXXXXX"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'afrmTestCode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(854, 591)
        Me.Controls.Add(Me.TxtC860)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.TxtC859)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.TxtC858)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.TxtC857)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.TxtC856)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.TxtC855)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.TxtC854)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.TxtC853)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TxtC852)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.TxtC851)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.TxtC835)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TxtC834)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TxtC833)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TxtC832)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TxtC831)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TxtC830)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TxtC829)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtC828)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtC827)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtC826)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtC825)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtC824)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtC823)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtC822)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtC821)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "afrmTestCode"
        Me.Text = "afrmTestCode"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtC821 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtC822 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtC823 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtC824 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtC825 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtC826 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtC827 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtC828 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtC829 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtC830 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtC831 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtC832 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtC833 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtC834 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TxtC835 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TxtC851 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TxtC852 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TxtC853 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TxtC854 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TxtC855 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TxtC856 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TxtC857 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TxtC858 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TxtC859 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TxtC860 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
End Class
