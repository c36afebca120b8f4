Partial Class frmCustOrderIn2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.CK = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.A01 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.訂單倉庫 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.訂單倉庫名稱 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.出貨倉庫 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.出貨倉庫名稱 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C08 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C09 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C02A = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C02B = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C02C = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C05 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C06 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C07 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C10 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C11 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C12 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.C14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.A02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.intState = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C63 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C46 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C46ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SendName = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.SNO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C72 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C73 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C69 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C44X = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C44 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C61 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C86 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C89 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CuId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sysflag1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.A037_C14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.A037_C15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.A037_C59 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.A180_C01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gd1orderItem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gd1orderItemMode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TxtC01L = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtKW = New System.Windows.Forms.TextBox()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ckDateL = New System.Windows.Forms.LinkLabel()
        Me.lkSortX = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.ComboBoxSNX = New System.Windows.Forms.ComboBox()
        Me.ckDate = New System.Windows.Forms.CheckBox()
        Me.ComboC63 = New System.Windows.Forms.ComboBox()
        Me.TxtC01R = New System.Windows.Forms.TextBox()
        Me.ComboBoxBin = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboC45 = New System.Windows.Forms.ComboBox()
        Me.LabC63 = New System.Windows.Forms.Label()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.TL1 = New System.Windows.Forms.Label()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.lkSort = New System.Windows.Forms.LinkLabel()
        Me.ComboBoxSN = New System.Windows.Forms.ComboBox()
        Me.ComboC52 = New System.Windows.Forms.ComboBox()
        Me.ComboPrn = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.btnPrn = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.G2Image = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C01Name = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDocument2 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDocument3 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.lbl_B39 = New System.Windows.Forms.Label()
        Me.btnOut = New System.Windows.Forms.Button()
        Me.panOut = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ComboinvType = New System.Windows.Forms.ComboBox()
        Me.Comboinv = New System.Windows.Forms.ComboBox()
        Me.ckinv = New System.Windows.Forms.CheckBox()
        Me.PanelCA2 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbsu5 = New System.Windows.Forms.RadioButton()
        Me.rbsu4 = New System.Windows.Forms.RadioButton()
        Me.rbsu2 = New System.Windows.Forms.RadioButton()
        Me.rbsu3 = New System.Windows.Forms.RadioButton()
        Me.rbsu1 = New System.Windows.Forms.RadioButton()
        Me.Labelday2 = New System.Windows.Forms.Label()
        Me.LabelTODAY = New System.Windows.Forms.Label()
        Me.CKODay = New System.Windows.Forms.CheckBox()
        Me.lkMail = New System.Windows.Forms.LinkLabel()
        Me.ckMail = New System.Windows.Forms.CheckBox()
        Me.ck169 = New System.Windows.Forms.CheckBox()
        Me.linkC170 = New System.Windows.Forms.LinkLabel()
        Me.ckC170 = New System.Windows.Forms.CheckBox()
        Me.btnOut2 = New System.Windows.Forms.Button()
        Me.lblB = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtOutD = New System.Windows.Forms.TextBox()
        Me.txtB2 = New System.Windows.Forms.TextBox()
        Me.PanelCA = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbCash2 = New System.Windows.Forms.RadioButton()
        Me.rbCash3 = New System.Windows.Forms.RadioButton()
        Me.rbCash = New System.Windows.Forms.RadioButton()
        Me.lblSend = New System.Windows.Forms.Label()
        Me.AA03 = New System.Windows.Forms.Label()
        Me.panB = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtB1 = New System.Windows.Forms.TextBox()
        Me.btnBC = New System.Windows.Forms.Button()
        Me.BtnSM = New System.Windows.Forms.Button()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.BackgroundWorkerBKCk = New System.ComponentModel.BackgroundWorker()
        Me.panOut1 = New System.Windows.Forms.Panel()
        Me.Combock5 = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ComboPrn1 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LinkLabel10 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel9 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel8 = New System.Windows.Forms.LinkLabel()
        Me.TxtC69 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabC39 = New System.Windows.Forms.Label()
        Me.TxtC59 = New System.Windows.Forms.TextBox()
        Me.TxtC62 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.ComboC63X = New System.Windows.Forms.ComboBox()
        Me.TxtC01Q = New System.Windows.Forms.TextBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabsppAPI = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel()
        Me.panPRN = New System.Windows.Forms.Panel()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.panPRN_O = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.btnBout = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxGD1 = New System.Windows.Forms.PictureBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.BackgroundWorkerEdit = New System.ComponentModel.BackgroundWorker()
        Me.lkHelp = New System.Windows.Forms.LinkLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TxtMaxQty = New System.Windows.Forms.TextBox()
        Me.LinkLabKerryAPI = New System.Windows.Forms.LinkLabel()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panOut.SuspendLayout()
        Me.PanelCA2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.PanelCA.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.panB.SuspendLayout()
        Me.panOut1.SuspendLayout()
        Me.panPRN.SuspendLayout()
        Me.panPRN_O.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxGD1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowDrop = True
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CK, Me.A01, Me.C01, Me.訂單倉庫, Me.訂單倉庫名稱, Me.出貨倉庫, Me.出貨倉庫名稱, Me.C08, Me.C09, Me.C02A, Me.C02B, Me.C02C, Me.C02, Me.C03, Me.C04, Me.C05, Me.C06, Me.C07, Me.C10, Me.C11, Me.C12, Me.C14, Me.A02, Me.intState, Me.C63, Me.C46, Me.C46ID, Me.C33, Me.SendName, Me.SNO, Me.C13, Me.C72, Me.C73, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.C69, Me.C44X, Me.C44, Me.C61, Me.P1, Me.P2, Me.P3, Me.P4, Me.C41, Me.C86, Me.C89, Me.CuId, Me.sysflag1, Me.A037_C14, Me.A037_C15, Me.A037_C59, Me.A180_C01, Me.gd1orderItem, Me.gd1orderItemMode})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.Location = New System.Drawing.Point(4, 135)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(1002, 295)
        Me.DataGridView1.TabIndex = 170
        '
        'CK
        '
        Me.CK.DataPropertyName = "CK"
        Me.CK.FalseValue = "0"
        Me.CK.HeaderText = "選取"
        Me.CK.IndeterminateValue = "0"
        Me.CK.Name = "CK"
        Me.CK.TrueValue = "1"
        '
        'A01
        '
        Me.A01.DataPropertyName = "A01"
        Me.A01.HeaderText = "單號"
        Me.A01.Name = "A01"
        Me.A01.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.A01.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'C01
        '
        Me.C01.DataPropertyName = "C01"
        Me.C01.HeaderText = "訂購日(右鍵選取)"
        Me.C01.Name = "C01"
        Me.C01.ReadOnly = True
        '
        '訂單倉庫
        '
        Me.訂單倉庫.DataPropertyName = "訂單倉庫"
        Me.訂單倉庫.HeaderText = "訂單倉庫"
        Me.訂單倉庫.Name = "訂單倉庫"
        Me.訂單倉庫.Visible = False
        '
        '訂單倉庫名稱
        '
        Me.訂單倉庫名稱.DataPropertyName = "訂單倉庫名稱"
        Me.訂單倉庫名稱.HeaderText = "訂單倉庫名稱"
        Me.訂單倉庫名稱.Name = "訂單倉庫名稱"
        '
        '出貨倉庫
        '
        Me.出貨倉庫.DataPropertyName = "出貨倉庫"
        Me.出貨倉庫.HeaderText = "出貨倉庫"
        Me.出貨倉庫.Name = "出貨倉庫"
        Me.出貨倉庫.Visible = False
        '
        '出貨倉庫名稱
        '
        Me.出貨倉庫名稱.DataPropertyName = "出貨倉庫名稱"
        Me.出貨倉庫名稱.HeaderText = "出貨倉庫名稱"
        Me.出貨倉庫名稱.Name = "出貨倉庫名稱"
        '
        'C08
        '
        Me.C08.DataPropertyName = "C08"
        Me.C08.HeaderText = "訂購人"
        Me.C08.Name = "C08"
        Me.C08.ReadOnly = True
        Me.C08.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C08.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'C09
        '
        Me.C09.DataPropertyName = "C09"
        Me.C09.HeaderText = "手機"
        Me.C09.Name = "C09"
        Me.C09.ReadOnly = True
        '
        'C02A
        '
        Me.C02A.DataPropertyName = "C02A"
        Me.C02A.HeaderText = "運費"
        Me.C02A.Name = "C02A"
        Me.C02A.ReadOnly = True
        '
        'C02B
        '
        Me.C02B.DataPropertyName = "C02B"
        Me.C02B.HeaderText = "總額折扣"
        Me.C02B.Name = "C02B"
        Me.C02B.ReadOnly = True
        '
        'C02C
        '
        Me.C02C.DataPropertyName = "C02C"
        Me.C02C.HeaderText = "稅額"
        Me.C02C.Name = "C02C"
        Me.C02C.ReadOnly = True
        '
        'C02
        '
        Me.C02.DataPropertyName = "C02"
        Me.C02.HeaderText = "總額"
        Me.C02.Name = "C02"
        Me.C02.ReadOnly = True
        '
        'C03
        '
        Me.C03.DataPropertyName = "C03"
        Me.C03.HeaderText = "訂金"
        Me.C03.Name = "C03"
        Me.C03.ReadOnly = True
        '
        'C04
        '
        Me.C04.DataPropertyName = "C04"
        Me.C04.HeaderText = "尚需支付"
        Me.C04.Name = "C04"
        Me.C04.ReadOnly = True
        '
        'C05
        '
        Me.C05.DataPropertyName = "C05"
        Me.C05.HeaderText = "出貨"
        Me.C05.Name = "C05"
        Me.C05.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C05.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'C06
        '
        Me.C06.DataPropertyName = "C06"
        Me.C06.HeaderText = "出貨"
        Me.C06.Name = "C06"
        Me.C06.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C06.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'C07
        '
        Me.C07.DataPropertyName = "C07"
        Me.C07.HeaderText = "出貨日"
        Me.C07.Name = "C07"
        Me.C07.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C07.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'C10
        '
        Me.C10.DataPropertyName = "C10"
        Me.C10.HeaderText = "調整"
        Me.C10.Name = "C10"
        Me.C10.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'C11
        '
        Me.C11.DataPropertyName = "C11"
        Me.C11.HeaderText = "調整"
        Me.C11.Name = "C11"
        Me.C11.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'C12
        '
        Me.C12.DataPropertyName = "C12"
        Me.C12.HeaderText = "順序"
        Me.C12.Name = "C12"
        Me.C12.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'C14
        '
        Me.C14.DataPropertyName = "C14"
        Me.C14.HeaderText = "訂單狀態"
        Me.C14.Name = "C14"
        '
        'A02
        '
        Me.A02.DataPropertyName = "A02"
        Me.A02.HeaderText = "店代號"
        Me.A02.Name = "A02"
        Me.A02.Visible = False
        '
        'intState
        '
        Me.intState.DataPropertyName = "intState"
        Me.intState.HeaderText = "狀態"
        Me.intState.Name = "intState"
        '
        'C63
        '
        Me.C63.DataPropertyName = "C63"
        Me.C63.HeaderText = "C63"
        Me.C63.Name = "C63"
        '
        'C46
        '
        Me.C46.DataPropertyName = "C46"
        Me.C46.HeaderText = "收款方式"
        Me.C46.Name = "C46"
        '
        'C46ID
        '
        Me.C46ID.DataPropertyName = "C46ID"
        Me.C46ID.HeaderText = "C46ID"
        Me.C46ID.Name = "C46ID"
        Me.C46ID.Visible = False
        '
        'C33
        '
        Me.C33.DataPropertyName = "C33"
        Me.C33.HeaderText = "銷售單號"
        Me.C33.Name = "C33"
        Me.C33.Visible = False
        '
        'SendName
        '
        Me.SendName.DataPropertyName = "SendName"
        Me.SendName.HeaderText = "物流方式"
        Me.SendName.Name = "SendName"
        Me.SendName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SendName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'SNO
        '
        Me.SNO.DataPropertyName = "SNO"
        Me.SNO.HeaderText = "物流單號"
        Me.SNO.Name = "SNO"
        '
        'C13
        '
        Me.C13.DataPropertyName = "C13"
        Me.C13.HeaderText = "訂單備註"
        Me.C13.Name = "C13"
        '
        'C72
        '
        Me.C72.DataPropertyName = "C72"
        Me.C72.HeaderText = "物流備註"
        Me.C72.Name = "C72"
        '
        'C73
        '
        Me.C73.DataPropertyName = "C73"
        Me.C73.HeaderText = "物流備註二"
        Me.C73.Name = "C73"
        Me.C73.Visible = False
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "C59"
        Me.Column2.HeaderText = "物流商碼"
        Me.Column2.Name = "Column2"
        Me.Column2.Visible = False
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "C62"
        Me.Column3.HeaderText = "貨運碼"
        Me.Column3.Name = "Column3"
        Me.Column3.Visible = False
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "C68"
        Me.Column4.HeaderText = "實際出貨日"
        Me.Column4.Name = "Column4"
        Me.Column4.Visible = False
        '
        'Column5
        '
        Me.Column5.DataPropertyName = "C70"
        Me.Column5.HeaderText = "預計出貨日"
        Me.Column5.Name = "Column5"
        Me.Column5.Visible = False
        '
        'C69
        '
        Me.C69.DataPropertyName = "C69"
        Me.C69.HeaderText = "預計到貨日"
        Me.C69.Name = "C69"
        Me.C69.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C69.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'C44X
        '
        Me.C44X.DataPropertyName = "C44X"
        Me.C44X.HeaderText = "列印次數"
        Me.C44X.Name = "C44X"
        Me.C44X.ReadOnly = True
        '
        'C44
        '
        Me.C44.DataPropertyName = "C44"
        Me.C44.HeaderText = "出貨印單次"
        Me.C44.Name = "C44"
        Me.C44.Visible = False
        '
        'C61
        '
        Me.C61.DataPropertyName = "C61"
        Me.C61.HeaderText = "物流印單次"
        Me.C61.Name = "C61"
        Me.C61.Visible = False
        '
        'P1
        '
        Me.P1.DataPropertyName = "P1"
        Me.P1.HeaderText = "收件人"
        Me.P1.Name = "P1"
        Me.P1.Visible = False
        '
        'P2
        '
        Me.P2.DataPropertyName = "P2"
        Me.P2.HeaderText = "手機"
        Me.P2.Name = "P2"
        Me.P2.Visible = False
        '
        'P3
        '
        Me.P3.DataPropertyName = "P3"
        Me.P3.HeaderText = "區號"
        Me.P3.Name = "P3"
        Me.P3.Visible = False
        '
        'P4
        '
        Me.P4.DataPropertyName = "P4"
        Me.P4.HeaderText = "收件地"
        Me.P4.Name = "P4"
        Me.P4.Visible = False
        '
        'C41
        '
        Me.C41.DataPropertyName = "C41"
        Me.C41.HeaderText = "收件電話"
        Me.C41.Name = "C41"
        Me.C41.Visible = False
        '
        'C86
        '
        Me.C86.DataPropertyName = "C86"
        Me.C86.HeaderText = "Flags"
        Me.C86.Name = "C86"
        '
        'C89
        '
        Me.C89.DataPropertyName = "C89"
        Me.C89.HeaderText = "C89"
        Me.C89.Name = "C89"
        '
        'CuId
        '
        Me.CuId.DataPropertyName = "CuId"
        Me.CuId.HeaderText = "CuId"
        Me.CuId.Name = "CuId"
        '
        'sysflag1
        '
        Me.sysflag1.DataPropertyName = "sysflag1"
        Me.sysflag1.HeaderText = "sysflag1"
        Me.sysflag1.Name = "sysflag1"
        '
        'A037_C14
        '
        Me.A037_C14.DataPropertyName = "A037_C14"
        Me.A037_C14.HeaderText = "A037_C14"
        Me.A037_C14.Name = "A037_C14"
        '
        'A037_C15
        '
        Me.A037_C15.DataPropertyName = "A037_C15"
        Me.A037_C15.HeaderText = "A037_C15"
        Me.A037_C15.Name = "A037_C15"
        '
        'A037_C59
        '
        Me.A037_C59.DataPropertyName = "A037_C59"
        Me.A037_C59.HeaderText = "A037_C59"
        Me.A037_C59.Name = "A037_C59"
        '
        'A180_C01
        '
        Me.A180_C01.DataPropertyName = "A180_C01"
        Me.A180_C01.HeaderText = "A180_C01"
        Me.A180_C01.Name = "A180_C01"
        '
        'gd1orderItem
        '
        Me.gd1orderItem.DataPropertyName = "orderItem"
        Me.gd1orderItem.HeaderText = "gd1orderItem"
        Me.gd1orderItem.Name = "gd1orderItem"
        '
        'gd1orderItemMode
        '
        Me.gd1orderItemMode.DataPropertyName = "orderItemMode"
        Me.gd1orderItemMode.HeaderText = "gd1orderItemMode"
        Me.gd1orderItemMode.Name = "gd1orderItemMode"
        '
        'TxtC01L
        '
        Me.TxtC01L.Location = New System.Drawing.Point(99, 24)
        Me.TxtC01L.Name = "TxtC01L"
        Me.TxtC01L.Size = New System.Drawing.Size(80, 22)
        Me.TxtC01L.TabIndex = 211
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(183, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 24)
        Me.Label1.TabIndex = 213
        Me.Label1.Text = "~"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(541, 16)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(116, 34)
        Me.Button3.TabIndex = 300
        Me.Button3.Text = "查詢"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'txtKW
        '
        Me.txtKW.BackColor = System.Drawing.SystemColors.Window
        Me.txtKW.Location = New System.Drawing.Point(99, 58)
        Me.txtKW.Name = "txtKW"
        Me.txtKW.Size = New System.Drawing.Size(179, 22)
        Me.txtKW.TabIndex = 215
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.Color.Transparent
        Me.Cancel.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Cancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.FlatAppearance.BorderSize = 0
        Me.Cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cancel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.ForeColor = System.Drawing.Color.FromArgb(GCsysflag1, GC_orderItem, 25)
        Me.Cancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Cancel.Location = New System.Drawing.Point(907, 4)
        Me.Cancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(104, GCP4)
        Me.Cancel.TabIndex = 380
        Me.Cancel.Text = "關閉"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtKW)
        Me.GroupBox1.Controls.Add(Me.ckDateL)
        Me.GroupBox1.Controls.Add(Me.lkSortX)
        Me.GroupBox1.Controls.Add(Me.LinkLabel4)
        Me.GroupBox1.Controls.Add(Me.ComboBoxSNX)
        Me.GroupBox1.Controls.Add(Me.ckDate)
        Me.GroupBox1.Controls.Add(Me.ComboC63)
        Me.GroupBox1.Controls.Add(Me.TxtC01R)
        Me.GroupBox1.Controls.Add(Me.ComboBoxBin)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TxtC01L)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ComboC45)
        Me.GroupBox1.Controls.Add(Me.LabC63)
        Me.GroupBox1.Controls.Add(Me.LinkLabel3)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(666, 121)
        Me.GroupBox1.TabIndex = 290
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "篩選條件 (按右鍵可整列選取)"
        '
        'ckDateL
        '
        Me.ckDateL.LinkColor = System.Drawing.Color.MediumBlue
        Me.ckDateL.Location = New System.Drawing.Point(17, 23)
        Me.ckDateL.Name = "ckDateL"
        Me.ckDateL.Size = New System.Drawing.Size(77, 25)
        Me.ckDateL.TabIndex = 620
        Me.ckDateL.TabStop = True
        Me.ckDateL.Tag = "A"
        Me.ckDateL.Text = "訂單日期"
        Me.ckDateL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lkSortX
        '
        Me.lkSortX.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lkSortX.Location = New System.Drawing.Point(337, 56)
        Me.lkSortX.Name = "lkSortX"
        Me.lkSortX.Size = New System.Drawing.Size(79, 25)
        Me.lkSortX.TabIndex = 560
        Me.lkSortX.TabStop = True
        Me.lkSortX.Text = "排序A~Z"
        Me.lkSortX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel4
        '
        Me.LinkLabel4.LinkColor = System.Drawing.Color.MediumBlue
        Me.LinkLabel4.Location = New System.Drawing.Point(-3, 58)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(97, 25)
        Me.LinkLabel4.TabIndex = 558
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Tag = "A"
        Me.LinkLabel4.Text = "訂單關鍵字"
        Me.LinkLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBoxSNX
        '
        Me.ComboBoxSNX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSNX.FormattingEnabled = True
        Me.ComboBoxSNX.Location = New System.Drawing.Point(419, GC_orderItemMode)
        Me.ComboBoxSNX.Name = "ComboBoxSNX"
        Me.ComboBoxSNX.Size = New System.Drawing.Size(105, 24)
        Me.ComboBoxSNX.TabIndex = 559
        Me.ComboBoxSNX.TabStop = False
        '
        'ckDate
        '
        Me.ckDate.Appearance = System.Windows.Forms.Appearance.Button
        Me.ckDate.BackColor = System.Drawing.Color.Transparent
        Me.ckDate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ckDate.Checked = True
        Me.ckDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckDate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckDate.ForeColor = System.Drawing.Color.DarkBlue
        Me.ckDate.Location = New System.Drawing.Point(567, 86)
        Me.ckDate.Name = "ckDate"
        Me.ckDate.Size = New System.Drawing.Size(90, 26)
        Me.ckDate.TabIndex = 550
        Me.ckDate.Text = "訂單日期"
        Me.ckDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ckDate.UseVisualStyleBackColor = False
        Me.ckDate.Visible = False
        '
        'ComboC63
        '
        Me.ComboC63.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC63.FormattingEnabled = True
        Me.ComboC63.Location = New System.Drawing.Point(420, 23)
        Me.ComboC63.Name = "ComboC63"
        Me.ComboC63.Size = New System.Drawing.Size(104, 24)
        Me.ComboC63.TabIndex = 302
        '
        'TxtC01R
        '
        Me.TxtC01R.Location = New System.Drawing.Point(198, 24)
        Me.TxtC01R.Name = "TxtC01R"
        Me.TxtC01R.Size = New System.Drawing.Size(80, 22)
        Me.TxtC01R.TabIndex = 212
        '
        'ComboBoxBin
        '
        Me.ComboBoxBin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBin.FormattingEnabled = True
        Me.ComboBoxBin.Location = New System.Drawing.Point(419, 88)
        Me.ComboBoxBin.Name = "ComboBoxBin"
        Me.ComboBoxBin.Size = New System.Drawing.Size(105, 24)
        Me.ComboBoxBin.TabIndex = 296
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(373, 89)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(GCP4, 24)
        Me.Label5.TabIndex = 295
        Me.Label5.Text = "併單"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(GC_A180_C01, 91)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(GCP4, 24)
        Me.Label4.TabIndex = 293
        Me.Label4.Text = "狀態"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC45
        '
        Me.ComboC45.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC45.FormattingEnabled = True
        Me.ComboC45.Location = New System.Drawing.Point(99, 91)
        Me.ComboC45.Name = "ComboC45"
        Me.ComboC45.Size = New System.Drawing.Size(105, 24)
        Me.ComboC45.TabIndex = 294
        Me.ComboC45.TabStop = False
        '
        'LabC63
        '
        Me.LabC63.BackColor = System.Drawing.Color.Transparent
        Me.LabC63.ForeColor = System.Drawing.Color.Black
        Me.LabC63.Location = New System.Drawing.Point(344, 25)
        Me.LabC63.Name = "LabC63"
        Me.LabC63.Size = New System.Drawing.Size(76, 24)
        Me.LabC63.TabIndex = 301
        Me.LabC63.Text = "訂單據點"
        Me.LabC63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel3
        '
        Me.LinkLabel3.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinkLabel3.Location = New System.Drawing.Point(560, GC_orderItem)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(97, 25)
        Me.LinkLabel3.TabIndex = 557
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "其他篩選"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TL1
        '
        Me.TL1.AutoSize = True
        Me.TL1.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.TL1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TL1.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TL1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TL1.Location = New System.Drawing.Point(318, 4)
        Me.TL1.Name = "TL1"
        Me.TL1.Size = New System.Drawing.Size(27, 29)
        Me.TL1.TabIndex = 428
        Me.TL1.Text = "0"
        Me.TL1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TL1.Visible = False
        '
        'LinkLabel6
        '
        Me.LinkLabel6.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel6.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel6.Location = New System.Drawing.Point(203, 301)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(19, 27)
        Me.LinkLabel6.TabIndex = 619
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "?"
        Me.LinkLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lkSort
        '
        Me.lkSort.BackColor = System.Drawing.Color.Transparent
        Me.lkSort.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lkSort.Location = New System.Drawing.Point(16, 303)
        Me.lkSort.Name = "lkSort"
        Me.lkSort.Size = New System.Drawing.Size(73, 25)
        Me.lkSort.TabIndex = 554
        Me.lkSort.TabStop = True
        Me.lkSort.Text = "配貨A~Z"
        Me.lkSort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBoxSN
        '
        Me.ComboBoxSN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSN.FormattingEnabled = True
        Me.ComboBoxSN.Location = New System.Drawing.Point(95, 303)
        Me.ComboBoxSN.Name = "ComboBoxSN"
        Me.ComboBoxSN.Size = New System.Drawing.Size(102, 24)
        Me.ComboBoxSN.TabIndex = 553
        Me.ComboBoxSN.TabStop = False
        '
        'ComboC52
        '
        Me.ComboC52.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC52.ForeColor = System.Drawing.Color.Black
        Me.ComboC52.FormattingEnabled = True
        Me.ComboC52.Location = New System.Drawing.Point(95, 116)
        Me.ComboC52.Name = "ComboC52"
        Me.ComboC52.Size = New System.Drawing.Size(102, 24)
        Me.ComboC52.TabIndex = 556
        '
        'ComboPrn
        '
        Me.ComboPrn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPrn.FormattingEnabled = True
        Me.ComboPrn.Location = New System.Drawing.Point(95, 144)
        Me.ComboPrn.Name = "ComboPrn"
        Me.ComboPrn.Size = New System.Drawing.Size(102, 24)
        Me.ComboPrn.TabIndex = 298
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(15, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 24)
        Me.Label6.TabIndex = 297
        Me.Label6.Text = "出貨印單"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(16, 115)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(78, 24)
        Me.Label27.TabIndex = 555
        Me.Label27.Text = "出貨優先"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CheckBox3
        '
        Me.CheckBox3.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox3.ForeColor = System.Drawing.Color.Black
        Me.CheckBox3.Location = New System.Drawing.Point(4, 35)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(140, 20)
        Me.CheckBox3.TabIndex = 558
        Me.CheckBox3.Text = "自動勾選可出貨"
        Me.CheckBox3.UseVisualStyleBackColor = False
        '
        'CheckBox2
        '
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.ForeColor = System.Drawing.Color.Black
        Me.CheckBox2.Location = New System.Drawing.Point(4, 10)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(158, 20)
        Me.CheckBox2.TabIndex = 557
        Me.CheckBox2.Text = "隱藏【不可出貨】"
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'btnPrn
        '
        Me.btnPrn.BackColor = System.Drawing.Color.Transparent
        Me.btnPrn.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnPrn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrn.FlatAppearance.BorderSize = 0
        Me.btnPrn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrn.ForeColor = System.Drawing.Color.Black
        Me.btnPrn.Location = New System.Drawing.Point(855, 93)
        Me.btnPrn.Name = "btnPrn"
        Me.btnPrn.Size = New System.Drawing.Size(72, GC44X)
        Me.btnPrn.TabIndex = 341
        Me.btnPrn.Text = "功能"
        Me.btnPrn.UseVisualStyleBackColor = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.ForeColor = System.Drawing.Color.Black
        Me.CheckBox1.Location = New System.Drawing.Point(676, 14)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 340
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeColumns = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G2Image, Me.Column1, Me.C01Name})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridView2.Location = New System.Drawing.Point(4, 433)
        Me.DataGridView2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowTemplate.Height = 24
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView2.Size = New System.Drawing.Size(1002, 163)
        Me.DataGridView2.TabIndex = 175
        '
        'G2Image
        '
        Me.G2Image.DataPropertyName = "G2Image"
        Me.G2Image.HeaderText = "商品"
        Me.G2Image.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.G2Image.Name = "G2Image"
        Me.G2Image.ReadOnly = True
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "C01"
        Me.Column1.HeaderText = "代碼"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'C01Name
        '
        Me.C01Name.DataPropertyName = "C01Name"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.C01Name.DefaultCellStyle = DataGridViewCellStyle10
        Me.C01Name.HeaderText = "商品名稱"
        Me.C01Name.Name = "C01Name"
        Me.C01Name.ReadOnly = True
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.AllowUserToResizeColumns = False
        Me.DataGridView3.AllowUserToResizeRows = False
        Me.DataGridView3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView3.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridView3.Location = New System.Drawing.Point(4, 600)
        Me.DataGridView3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView3.MultiSelect = False
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.ReadOnly = True
        Me.DataGridView3.RowTemplate.Height = 24
        Me.DataGridView3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView3.Size = New System.Drawing.Size(459, 134)
        Me.DataGridView3.TabIndex = 180
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel2.Location = New System.Drawing.Point(819, GC70)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(86, 25)
        Me.LinkLabel2.TabIndex = 339
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "如何使用?"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "列印帳單"
        '
        'PrintDocument2
        '
        Me.PrintDocument2.DocumentName = "列印帳單"
        '
        'PrintDocument3
        '
        Me.PrintDocument3.DocumentName = "列印帳單"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'lbl_B39
        '
        Me.lbl_B39.AutoSize = True
        Me.lbl_B39.BackColor = System.Drawing.Color.Transparent
        Me.lbl_B39.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbl_B39.Location = New System.Drawing.Point(381, 330)
        Me.lbl_B39.Name = "lbl_B39"
        Me.lbl_B39.Size = New System.Drawing.Size(119, 23)
        Me.lbl_B39.TabIndex = 340
        Me.lbl_B39.Text = "01234--56789--"
        Me.lbl_B39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_B39.UseCompatibleTextRendering = True
        Me.lbl_B39.Visible = False
        '
        'btnOut
        '
        Me.btnOut.BackColor = System.Drawing.Color.Transparent
        Me.btnOut.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOut.FlatAppearance.BorderSize = 0
        Me.btnOut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOut.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOut.ForeColor = System.Drawing.Color.Black
        Me.btnOut.Location = New System.Drawing.Point(777, 93)
        Me.btnOut.Name = "btnOut"
        Me.btnOut.Size = New System.Drawing.Size(72, GC44X)
        Me.btnOut.TabIndex = 343
        Me.btnOut.Text = "流程"
        Me.btnOut.UseVisualStyleBackColor = False
        '
        'panOut
        '
        Me.panOut.BackgroundImage = My.Resources.Resources.bg1
        Me.panOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panOut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panOut.Controls.Add(Me.Label10)
        Me.panOut.Controls.Add(Me.ComboinvType)
        Me.panOut.Controls.Add(Me.Comboinv)
        Me.panOut.Controls.Add(Me.ckinv)
        Me.panOut.Controls.Add(Me.PanelCA2)
        Me.panOut.Controls.Add(Me.Labelday2)
        Me.panOut.Controls.Add(Me.LabelTODAY)
        Me.panOut.Controls.Add(Me.CKODay)
        Me.panOut.Controls.Add(Me.lkMail)
        Me.panOut.Controls.Add(Me.ckMail)
        Me.panOut.Controls.Add(Me.ck169)
        Me.panOut.Controls.Add(Me.linkC170)
        Me.panOut.Controls.Add(Me.ckC170)
        Me.panOut.Controls.Add(Me.btnOut2)
        Me.panOut.Controls.Add(Me.lblB)
        Me.panOut.Controls.Add(Me.Button1)
        Me.panOut.Controls.Add(Me.txtOutD)
        Me.panOut.Controls.Add(Me.txtB2)
        Me.panOut.Controls.Add(Me.PanelCA)
        Me.panOut.Location = New System.Drawing.Point(655, 394)
        Me.panOut.Name = "panOut"
        Me.panOut.Size = New System.Drawing.Size(305, 340)
        Me.panOut.TabIndex = 344
        Me.panOut.Visible = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(3, GC86)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(78, 24)
        Me.Label10.TabIndex = 562
        Me.Label10.Text = "出貨日期"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboinvType
        '
        Me.ComboinvType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboinvType.FormattingEnabled = True
        Me.ComboinvType.Location = New System.Drawing.Point(104, 276)
        Me.ComboinvType.Name = "ComboinvType"
        Me.ComboinvType.Size = New System.Drawing.Size(181, 24)
        Me.ComboinvType.TabIndex = 561
        Me.ComboinvType.TabStop = False
        '
        'Comboinv
        '
        Me.Comboinv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboinv.FormattingEnabled = True
        Me.Comboinv.Location = New System.Drawing.Point(104, 303)
        Me.Comboinv.Name = "Comboinv"
        Me.Comboinv.Size = New System.Drawing.Size(181, 24)
        Me.Comboinv.TabIndex = 560
        Me.Comboinv.TabStop = False
        '
        'ckinv
        '
        Me.ckinv.BackColor = System.Drawing.Color.Transparent
        Me.ckinv.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ckinv.ForeColor = System.Drawing.Color.Black
        Me.ckinv.Location = New System.Drawing.Point(6, 276)
        Me.ckinv.Name = "ckinv"
        Me.ckinv.Size = New System.Drawing.Size(99, 22)
        Me.ckinv.TabIndex = 559
        Me.ckinv.Text = "開立發票"
        Me.ckinv.UseVisualStyleBackColor = False
        '
        'PanelCA2
        '
        Me.PanelCA2.BackColor = System.Drawing.Color.Transparent
        Me.PanelCA2.Controls.Add(Me.GroupBox3)
        Me.PanelCA2.Location = New System.Drawing.Point(8, 77)
        Me.PanelCA2.Name = "PanelCA2"
        Me.PanelCA2.Size = New System.Drawing.Size(294, 117)
        Me.PanelCA2.TabIndex = 356
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbsu5)
        Me.GroupBox3.Controls.Add(Me.rbsu4)
        Me.GroupBox3.Controls.Add(Me.rbsu2)
        Me.GroupBox3.Controls.Add(Me.rbsu3)
        Me.GroupBox3.Controls.Add(Me.rbsu1)
        Me.GroupBox3.Location = New System.Drawing.Point(11, 5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(273, 103)
        Me.GroupBox3.TabIndex = 356
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "收款方式"
        '
        'rbsu5
        '
        Me.rbsu5.BackColor = System.Drawing.Color.Transparent
        Me.rbsu5.Checked = True
        Me.rbsu5.Location = New System.Drawing.Point(9, 22)
        Me.rbsu5.Name = "rbsu5"
        Me.rbsu5.Size = New System.Drawing.Size(149, 20)
        Me.rbsu5.TabIndex = 355
        Me.rbsu5.TabStop = True
        Me.rbsu5.Text = "原訂單收款方式"
        Me.rbsu5.UseVisualStyleBackColor = False
        '
        'rbsu4
        '
        Me.rbsu4.BackColor = System.Drawing.Color.Transparent
        Me.rbsu4.Location = New System.Drawing.Point(165, GCCuId)
        Me.rbsu4.Name = "rbsu4"
        Me.rbsu4.Size = New System.Drawing.Size(103, 20)
        Me.rbsu4.TabIndex = 354
        Me.rbsu4.Text = "信用卡"
        Me.rbsu4.UseVisualStyleBackColor = False
        '
        'rbsu2
        '
        Me.rbsu2.BackColor = System.Drawing.Color.Transparent
        Me.rbsu2.Location = New System.Drawing.Point(9, GCCuId)
        Me.rbsu2.Name = "rbsu2"
        Me.rbsu2.Size = New System.Drawing.Size(134, 20)
        Me.rbsu2.TabIndex = 352
        Me.rbsu2.Text = "現金付清"
        Me.rbsu2.UseVisualStyleBackColor = False
        '
        'rbsu3
        '
        Me.rbsu3.BackColor = System.Drawing.Color.Transparent
        Me.rbsu3.Location = New System.Drawing.Point(165, 21)
        Me.rbsu3.Name = "rbsu3"
        Me.rbsu3.Size = New System.Drawing.Size(103, 20)
        Me.rbsu3.TabIndex = 353
        Me.rbsu3.Text = "儲值抵扣"
        Me.rbsu3.UseVisualStyleBackColor = False
        '
        'rbsu1
        '
        Me.rbsu1.BackColor = System.Drawing.Color.Transparent
        Me.rbsu1.Location = New System.Drawing.Point(9, 73)
        Me.rbsu1.Name = "rbsu1"
        Me.rbsu1.Size = New System.Drawing.Size(134, 20)
        Me.rbsu1.TabIndex = 351
        Me.rbsu1.Text = "應收帳款"
        Me.rbsu1.UseVisualStyleBackColor = False
        '
        'Labelday2
        '
        Me.Labelday2.BackColor = System.Drawing.Color.Transparent
        Me.Labelday2.ForeColor = System.Drawing.Color.Black
        Me.Labelday2.Location = New System.Drawing.Point(259, 251)
        Me.Labelday2.Name = "Labelday2"
        Me.Labelday2.Size = New System.Drawing.Size(GC44X, 24)
        Me.Labelday2.TabIndex = 435
        Me.Labelday2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Labelday2.Visible = False
        '
        'LabelTODAY
        '
        Me.LabelTODAY.BackColor = System.Drawing.Color.Transparent
        Me.LabelTODAY.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTODAY.ForeColor = System.Drawing.Color.Navy
        Me.LabelTODAY.Location = New System.Drawing.Point(180, GC86)
        Me.LabelTODAY.Name = "LabelTODAY"
        Me.LabelTODAY.Size = New System.Drawing.Size(78, 24)
        Me.LabelTODAY.TabIndex = 434
        Me.LabelTODAY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CKODay
        '
        Me.CKODay.BackColor = System.Drawing.Color.Transparent
        Me.CKODay.Location = New System.Drawing.Point(9, 26)
        Me.CKODay.Name = "CKODay"
        Me.CKODay.Size = New System.Drawing.Size(140, 20)
        Me.CKODay.TabIndex = 364
        Me.CKODay.Text = "依指定日期出貨"
        Me.CKODay.UseVisualStyleBackColor = False
        '
        'lkMail
        '
        Me.lkMail.BackColor = System.Drawing.Color.Transparent
        Me.lkMail.LinkColor = System.Drawing.Color.DarkBlue
        Me.lkMail.Location = New System.Drawing.Point(19, 251)
        Me.lkMail.Name = "lkMail"
        Me.lkMail.Size = New System.Drawing.Size(85, 20)
        Me.lkMail.TabIndex = 363
        Me.lkMail.TabStop = True
        Me.lkMail.Text = "E-Mail通知"
        '
        'ckMail
        '
        Me.ckMail.AutoSize = True
        Me.ckMail.BackColor = System.Drawing.Color.Transparent
        Me.ckMail.ForeColor = System.Drawing.Color.Black
        Me.ckMail.Location = New System.Drawing.Point(6, 252)
        Me.ckMail.Name = "ckMail"
        Me.ckMail.Size = New System.Drawing.Size(15, 14)
        Me.ckMail.TabIndex = 362
        Me.ckMail.UseVisualStyleBackColor = False
        '
        'ck169
        '
        Me.ck169.BackColor = System.Drawing.Color.Transparent
        Me.ck169.ForeColor = System.Drawing.Color.Black
        Me.ck169.Location = New System.Drawing.Point(108, 192)
        Me.ck169.Name = "ck169"
        Me.ck169.Size = New System.Drawing.Size(194, 20)
        Me.ck169.TabIndex = 359
        Me.ck169.Text = "刷入物流單號"
        Me.ck169.UseVisualStyleBackColor = False
        Me.ck169.Visible = False
        '
        'linkC170
        '
        Me.linkC170.BackColor = System.Drawing.Color.Transparent
        Me.linkC170.LinkColor = System.Drawing.Color.DarkBlue
        Me.linkC170.Location = New System.Drawing.Point(22, 306)
        Me.linkC170.Name = "linkC170"
        Me.linkC170.Size = New System.Drawing.Size(83, 20)
        Me.linkC170.TabIndex = 361
        Me.linkC170.TabStop = True
        Me.linkC170.Text = "簡訊通知"
        '
        'ckC170
        '
        Me.ckC170.AutoSize = True
        Me.ckC170.BackColor = System.Drawing.Color.Transparent
        Me.ckC170.ForeColor = System.Drawing.Color.Black
        Me.ckC170.Location = New System.Drawing.Point(6, 308)
        Me.ckC170.Name = "ckC170"
        Me.ckC170.Size = New System.Drawing.Size(15, 14)
        Me.ckC170.TabIndex = 360
        Me.ckC170.UseVisualStyleBackColor = False
        Me.ckC170.Visible = False
        '
        'btnOut2
        '
        Me.btnOut2.BackColor = System.Drawing.Color.Transparent
        Me.btnOut2.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnOut2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOut2.FlatAppearance.BorderSize = 0
        Me.btnOut2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOut2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOut2.ForeColor = System.Drawing.Color.Black
        Me.btnOut2.Location = New System.Drawing.Point(195, 195)
        Me.btnOut2.Name = "btnOut2"
        Me.btnOut2.Size = New System.Drawing.Size(92, GCCuId)
        Me.btnOut2.TabIndex = 353
        Me.btnOut2.Text = "出貨"
        Me.btnOut2.UseVisualStyleBackColor = False
        '
        'lblB
        '
        Me.lblB.BackColor = System.Drawing.Color.Transparent
        Me.lblB.ForeColor = System.Drawing.Color.Black
        Me.lblB.Location = New System.Drawing.Point(2, 218)
        Me.lblB.Name = "lblB"
        Me.lblB.Size = New System.Drawing.Size(83, 24)
        Me.lblB.TabIndex = 357
        Me.lblB.Text = "確認出貨"
        Me.lblB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblB.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(269, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(31, GC70)
        Me.Button1.TabIndex = 354
        Me.Button1.Text = "X"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'txtOutD
        '
        Me.txtOutD.Location = New System.Drawing.Point(81, GC89)
        Me.txtOutD.Name = "txtOutD"
        Me.txtOutD.Size = New System.Drawing.Size(94, 22)
        Me.txtOutD.TabIndex = 350
        '
        'txtB2
        '
        Me.txtB2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtB2.Location = New System.Drawing.Point(91, 214)
        Me.txtB2.Name = "txtB2"
        Me.txtB2.Size = New System.Drawing.Size(196, 29)
        Me.txtB2.TabIndex = 358
        Me.txtB2.Visible = False
        '
        'PanelCA
        '
        Me.PanelCA.BackColor = System.Drawing.Color.Transparent
        Me.PanelCA.Controls.Add(Me.GroupBox2)
        Me.PanelCA.Location = New System.Drawing.Point(11, 78)
        Me.PanelCA.Name = "PanelCA"
        Me.PanelCA.Size = New System.Drawing.Size(276, 122)
        Me.PanelCA.TabIndex = 355
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbCash2)
        Me.GroupBox2.Controls.Add(Me.rbCash3)
        Me.GroupBox2.Controls.Add(Me.rbCash)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(273, 103)
        Me.GroupBox2.TabIndex = 354
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "收款方式"
        '
        'rbCash2
        '
        Me.rbCash2.BackColor = System.Drawing.Color.Transparent
        Me.rbCash2.Location = New System.Drawing.Point(91, GC61)
        Me.rbCash2.Name = "rbCash2"
        Me.rbCash2.Size = New System.Drawing.Size(134, 20)
        Me.rbCash2.TabIndex = 352
        Me.rbCash2.Text = "信用卡"
        Me.rbCash2.UseVisualStyleBackColor = False
        '
        'rbCash3
        '
        Me.rbCash3.BackColor = System.Drawing.Color.Transparent
        Me.rbCash3.Location = New System.Drawing.Point(91, 68)
        Me.rbCash3.Name = "rbCash3"
        Me.rbCash3.Size = New System.Drawing.Size(134, 20)
        Me.rbCash3.TabIndex = 353
        Me.rbCash3.Text = "儲值抵扣"
        Me.rbCash3.UseVisualStyleBackColor = False
        '
        'rbCash
        '
        Me.rbCash.BackColor = System.Drawing.Color.Transparent
        Me.rbCash.Checked = True
        Me.rbCash.Location = New System.Drawing.Point(91, 14)
        Me.rbCash.Name = "rbCash"
        Me.rbCash.Size = New System.Drawing.Size(134, 20)
        Me.rbCash.TabIndex = 351
        Me.rbCash.TabStop = True
        Me.rbCash.Text = "現金"
        Me.rbCash.UseVisualStyleBackColor = False
        '
        'lblSend
        '
        Me.lblSend.AutoSize = True
        Me.lblSend.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblSend.Location = New System.Drawing.Point(449, 305)
        Me.lblSend.Name = "lblSend"
        Me.lblSend.Size = New System.Drawing.Size(105, 16)
        Me.lblSend.TabIndex = 616
        Me.lblSend.Text = "Email 傳送中..."
        Me.lblSend.Visible = False
        '
        'AA03
        '
        Me.AA03.AutoSize = True
        Me.AA03.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AA03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AA03.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AA03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AA03.Location = New System.Drawing.Point(295, 287)
        Me.AA03.Name = "AA03"
        Me.AA03.Size = New System.Drawing.Size(152, 34)
        Me.AA03.TabIndex = 427
        Me.AA03.Text = "請稍後......"
        Me.AA03.Visible = False
        '
        'panB
        '
        Me.panB.BackgroundImage = My.Resources.Resources.bg1
        Me.panB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panB.Controls.Add(Me.Label9)
        Me.panB.Controls.Add(Me.txtB1)
        Me.panB.Controls.Add(Me.btnBC)
        Me.panB.Location = New System.Drawing.Point(346, 270)
        Me.panB.Name = "panB"
        Me.panB.Size = New System.Drawing.Size(305, 106)
        Me.panB.TabIndex = 431
        Me.panB.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(9, 13)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(156, 24)
        Me.Label9.TabIndex = 355
        Me.Label9.Text = "請刷入訂單條碼"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtB1
        '
        Me.txtB1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtB1.Location = New System.Drawing.Point(9, GCP1)
        Me.txtB1.Name = "txtB1"
        Me.txtB1.Size = New System.Drawing.Size(275, 29)
        Me.txtB1.TabIndex = 356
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
        Me.btnBC.Location = New System.Drawing.Point(269, 0)
        Me.btnBC.Name = "btnBC"
        Me.btnBC.Size = New System.Drawing.Size(31, GC70)
        Me.btnBC.TabIndex = 354
        Me.btnBC.Text = "X"
        Me.btnBC.UseVisualStyleBackColor = False
        '
        'BtnSM
        '
        Me.BtnSM.BackColor = System.Drawing.Color.Transparent
        Me.BtnSM.BackgroundImage = My.Resources.Resources.black_icon2
        Me.BtnSM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnSM.FlatAppearance.BorderSize = 0
        Me.BtnSM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSM.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSM.ForeColor = System.Drawing.Color.Black
        Me.BtnSM.Location = New System.Drawing.Point(9, 230)
        Me.BtnSM.Name = "BtnSM"
        Me.BtnSM.Size = New System.Drawing.Size(105, GC86)
        Me.BtnSM.TabIndex = 432
        Me.BtnSM.Text = "簡訊"
        Me.BtnSM.UseVisualStyleBackColor = False
        '
        'lblCount
        '
        Me.lblCount.BackColor = System.Drawing.Color.Transparent
        Me.lblCount.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.ForeColor = System.Drawing.Color.Navy
        Me.lblCount.Location = New System.Drawing.Point(679, 69)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(75, 24)
        Me.lblCount.TabIndex = 433
        Me.lblCount.Text = "共0筆"
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BackgroundWorkerBKCk
        '
        Me.BackgroundWorkerBKCk.WorkerReportsProgress = True
        Me.BackgroundWorkerBKCk.WorkerSupportsCancellation = True
        '
        'panOut1
        '
        Me.panOut1.BackgroundImage = My.Resources.Resources.bg1
        Me.panOut1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panOut1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panOut1.Controls.Add(Me.Combock5)
        Me.panOut1.Controls.Add(Me.Label16)
        Me.panOut1.Controls.Add(Me.ComboPrn1)
        Me.panOut1.Controls.Add(Me.Label7)
        Me.panOut1.Controls.Add(Me.LinkLabel10)
        Me.panOut1.Controls.Add(Me.LinkLabel9)
        Me.panOut1.Controls.Add(Me.LinkLabel8)
        Me.panOut1.Controls.Add(Me.TxtC69)
        Me.panOut1.Controls.Add(Me.Label3)
        Me.panOut1.Controls.Add(Me.LabC39)
        Me.panOut1.Controls.Add(Me.TxtC59)
        Me.panOut1.Controls.Add(Me.TxtC62)
        Me.panOut1.Controls.Add(Me.Label2)
        Me.panOut1.Controls.Add(Me.Label63)
        Me.panOut1.Controls.Add(Me.ComboC63X)
        Me.panOut1.Controls.Add(Me.LinkLabel6)
        Me.panOut1.Controls.Add(Me.TxtC01Q)
        Me.panOut1.Controls.Add(Me.CheckBox4)
        Me.panOut1.Controls.Add(Me.ComboC52)
        Me.panOut1.Controls.Add(Me.Button2)
        Me.panOut1.Controls.Add(Me.CheckBox3)
        Me.panOut1.Controls.Add(Me.lkSort)
        Me.panOut1.Controls.Add(Me.CheckBox2)
        Me.panOut1.Controls.Add(Me.LinkLabel5)
        Me.panOut1.Controls.Add(Me.ComboBoxSN)
        Me.panOut1.Controls.Add(Me.ComboPrn)
        Me.panOut1.Controls.Add(Me.Label27)
        Me.panOut1.Controls.Add(Me.Label6)
        Me.panOut1.Location = New System.Drawing.Point(346, 394)
        Me.panOut1.Name = "panOut1"
        Me.panOut1.Size = New System.Drawing.Size(262, 339)
        Me.panOut1.TabIndex = 615
        Me.panOut1.Visible = False
        '
        'Combock5
        '
        Me.Combock5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combock5.FormattingEnabled = True
        Me.Combock5.Location = New System.Drawing.Point(95, 58)
        Me.Combock5.Name = "Combock5"
        Me.Combock5.Size = New System.Drawing.Size(102, 24)
        Me.Combock5.TabIndex = 632
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(3, 58)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(90, 24)
        Me.Label16.TabIndex = 631
        Me.Label16.Text = "物流單號"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboPrn1
        '
        Me.ComboPrn1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPrn1.FormattingEnabled = True
        Me.ComboPrn1.Location = New System.Drawing.Point(95, 171)
        Me.ComboPrn1.Name = "ComboPrn1"
        Me.ComboPrn1.Size = New System.Drawing.Size(102, 24)
        Me.ComboPrn1.TabIndex = 630
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(15, 171)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 24)
        Me.Label7.TabIndex = 629
        Me.Label7.Text = "物流印單"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel10
        '
        Me.LinkLabel10.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel10.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabel10.Location = New System.Drawing.Point(200, 223)
        Me.LinkLabel10.Name = "LinkLabel10"
        Me.LinkLabel10.Size = New System.Drawing.Size(GC_orderItemMode, 20)
        Me.LinkLabel10.TabIndex = 628
        Me.LinkLabel10.TabStop = True
        Me.LinkLabel10.Tag = "B"
        Me.LinkLabel10.Text = "清空"
        Me.LinkLabel10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel9
        '
        Me.LinkLabel9.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel9.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabel9.Location = New System.Drawing.Point(200, 199)
        Me.LinkLabel9.Name = "LinkLabel9"
        Me.LinkLabel9.Size = New System.Drawing.Size(GC_orderItemMode, 20)
        Me.LinkLabel9.TabIndex = 627
        Me.LinkLabel9.TabStop = True
        Me.LinkLabel9.Tag = "B"
        Me.LinkLabel9.Text = "清空"
        Me.LinkLabel9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel8
        '
        Me.LinkLabel8.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel8.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabel8.Location = New System.Drawing.Point(199, 88)
        Me.LinkLabel8.Name = "LinkLabel8"
        Me.LinkLabel8.Size = New System.Drawing.Size(GC_orderItemMode, 20)
        Me.LinkLabel8.TabIndex = 626
        Me.LinkLabel8.TabStop = True
        Me.LinkLabel8.Tag = "B"
        Me.LinkLabel8.Text = "清空"
        Me.LinkLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtC69
        '
        Me.TxtC69.Location = New System.Drawing.Point(95, 198)
        Me.TxtC69.Name = "TxtC69"
        Me.TxtC69.Size = New System.Drawing.Size(102, 22)
        Me.TxtC69.TabIndex = 625
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(2, 197)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 24)
        Me.Label3.TabIndex = 624
        Me.Label3.Text = "預計到貨日"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC39
        '
        Me.LabC39.BackColor = System.Drawing.Color.Transparent
        Me.LabC39.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC39.ForeColor = System.Drawing.Color.Navy
        Me.LabC39.Location = New System.Drawing.Point(95, 249)
        Me.LabC39.Name = "LabC39"
        Me.LabC39.Size = New System.Drawing.Size(162, 20)
        Me.LabC39.TabIndex = 623
        Me.LabC39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtC59
        '
        Me.TxtC59.Location = New System.Drawing.Point(95, 224)
        Me.TxtC59.Name = "TxtC59"
        Me.TxtC59.Size = New System.Drawing.Size(61, 22)
        Me.TxtC59.TabIndex = 621
        '
        'TxtC62
        '
        Me.TxtC62.Location = New System.Drawing.Point(157, 224)
        Me.TxtC62.Name = "TxtC62"
        Me.TxtC62.ReadOnly = True
        Me.TxtC62.Size = New System.Drawing.Size(GCP2, 22)
        Me.TxtC62.TabIndex = 622
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(17, 223)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 24)
        Me.Label2.TabIndex = 620
        Me.Label2.Text = "物流方式"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label63
        '
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.ForeColor = System.Drawing.Color.Black
        Me.Label63.Location = New System.Drawing.Point(16, 273)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(78, 24)
        Me.Label63.TabIndex = 568
        Me.Label63.Text = "訂單據點"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC63X
        '
        Me.ComboC63X.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC63X.FormattingEnabled = True
        Me.ComboC63X.Location = New System.Drawing.Point(95, 273)
        Me.ComboC63X.Name = "ComboC63X"
        Me.ComboC63X.Size = New System.Drawing.Size(102, 24)
        Me.ComboC63X.TabIndex = 566
        '
        'TxtC01Q
        '
        Me.TxtC01Q.Location = New System.Drawing.Point(95, 88)
        Me.TxtC01Q.Name = "TxtC01Q"
        Me.TxtC01Q.Size = New System.Drawing.Size(102, 22)
        Me.TxtC01Q.TabIndex = 563
        '
        'CheckBox4
        '
        Me.CheckBox4.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox4.ForeColor = System.Drawing.Color.Black
        Me.CheckBox4.Location = New System.Drawing.Point(226, 120)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(157, 20)
        Me.CheckBox4.TabIndex = 560
        Me.CheckBox4.Text = "隱藏非本據點訂單"
        Me.CheckBox4.UseVisualStyleBackColor = False
        Me.CheckBox4.Visible = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(221, -1)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(GC44X, GC44X)
        Me.Button2.TabIndex = 559
        Me.Button2.Text = "X"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'LinkLabel5
        '
        Me.LinkLabel5.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel5.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabel5.Location = New System.Drawing.Point(21, 89)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(74, 20)
        Me.LinkLabel5.TabIndex = 562
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Tag = "B"
        Me.LinkLabel5.Text = "出貨日期"
        Me.LinkLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabsppAPI
        '
        Me.LinkLabsppAPI.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinkLabsppAPI.Location = New System.Drawing.Point(833, 68)
        Me.LinkLabsppAPI.Name = "LinkLabsppAPI"
        Me.LinkLabsppAPI.Size = New System.Drawing.Size(167, 25)
        Me.LinkLabsppAPI.TabIndex = 618
        Me.LinkLabsppAPI.TabStop = True
        Me.LinkLabsppAPI.Text = "取得蝦皮物流單號(API)"
        Me.LinkLabsppAPI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel7
        '
        Me.LinkLabel7.AutoSize = True
        Me.LinkLabel7.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinkLabel7.Location = New System.Drawing.Point(692, 13)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(136, 16)
        Me.LinkLabel7.TabIndex = 619
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Tag = "A"
        Me.LinkLabel7.Text = "全部選取最大筆數"
        Me.LinkLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panPRN
        '
        Me.panPRN.BackgroundImage = My.Resources.Resources.bg1
        Me.panPRN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panPRN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panPRN.Controls.Add(Me.Button19)
        Me.panPRN.Controls.Add(Me.Button18)
        Me.panPRN.Controls.Add(Me.Button17)
        Me.panPRN.Controls.Add(Me.Label8)
        Me.panPRN.Controls.Add(Me.Label12)
        Me.panPRN.Controls.Add(Me.Button8)
        Me.panPRN.Controls.Add(Me.Button7)
        Me.panPRN.Controls.Add(Me.Button4)
        Me.panPRN.Controls.Add(Me.BtnSM)
        Me.panPRN.Location = New System.Drawing.Point(866, 132)
        Me.panPRN.Name = "panPRN"
        Me.panPRN.Size = New System.Drawing.Size(143, 413)
        Me.panPRN.TabIndex = 620
        Me.panPRN.Visible = False
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.Transparent
        Me.Button19.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button19.FlatAppearance.BorderSize = 0
        Me.Button19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.ForeColor = System.Drawing.Color.Black
        Me.Button19.Location = New System.Drawing.Point(9, 356)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(105, GC86)
        Me.Button19.TabIndex = 459
        Me.Button19.Text = "貨運商分類計算表"
        Me.Button19.UseVisualStyleBackColor = False
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.Transparent
        Me.Button18.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button18.FlatAppearance.BorderSize = 0
        Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.ForeColor = System.Drawing.Color.Black
        Me.Button18.Location = New System.Drawing.Point(9, 292)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(105, GC86)
        Me.Button18.TabIndex = 458
        Me.Button18.Text = "新增訂單"
        Me.Button18.UseVisualStyleBackColor = False
        '
        'Button17
        '
        Me.Button17.BackColor = System.Drawing.Color.Transparent
        Me.Button17.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button17.FlatAppearance.BorderSize = 0
        Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.ForeColor = System.Drawing.Color.Black
        Me.Button17.Location = New System.Drawing.Point(9, 111)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(105, GC41)
        Me.Button17.TabIndex = 457
        Me.Button17.Text = "整批刪除"
        Me.Button17.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 230)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(GC86, 16)
        Me.Label8.TabIndex = 456
        Me.Label8.Text = "Label8"
        Me.Label8.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(9, 171)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(GC_A180_C01, 16)
        Me.Label12.TabIndex = 455
        Me.Label12.Text = "Label12"
        Me.Label12.Visible = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Transparent
        Me.Button8.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.Color.Black
        Me.Button8.Location = New System.Drawing.Point(9, 171)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(105, GC41)
        Me.Button8.TabIndex = 358
        Me.Button8.Text = "整批開立發票"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Transparent
        Me.Button7.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.Location = New System.Drawing.Point(9, GC_A037_C15)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(105, GC41)
        Me.Button7.TabIndex = 357
        Me.Button7.Text = "訂單報表"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(94, 2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(GCP4, GC70)
        Me.Button4.TabIndex = 354
        Me.Button4.Text = "X"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.Transparent
        Me.Button9.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button9.FlatAppearance.BorderSize = 0
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.Color.Black
        Me.Button9.Location = New System.Drawing.Point(15, 306)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(105, GC41)
        Me.Button9.TabIndex = 359
        Me.Button9.Text = "依商品"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(15, 153)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(105, GC41)
        Me.Button6.TabIndex = 356
        Me.Button6.Text = "物流列印"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(130, 102)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(105, GC41)
        Me.Button5.TabIndex = 355
        Me.Button5.Text = "出貨列印"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'panPRN_O
        '
        Me.panPRN_O.BackgroundImage = My.Resources.Resources.bg1
        Me.panPRN_O.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panPRN_O.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panPRN_O.Controls.Add(Me.Label15)
        Me.panPRN_O.Controls.Add(Me.Label14)
        Me.panPRN_O.Controls.Add(Me.Button16)
        Me.panPRN_O.Controls.Add(Me.Label13)
        Me.panPRN_O.Controls.Add(Me.Button15)
        Me.panPRN_O.Controls.Add(Me.Button14)
        Me.panPRN_O.Controls.Add(Me.Label11)
        Me.panPRN_O.Controls.Add(Me.PictureBox2)
        Me.panPRN_O.Controls.Add(Me.btnBout)
        Me.panPRN_O.Controls.Add(Me.Button11)
        Me.panPRN_O.Controls.Add(Me.PictureBox1)
        Me.panPRN_O.Controls.Add(Me.PictureBoxGD1)
        Me.panPRN_O.Controls.Add(Me.Button10)
        Me.panPRN_O.Controls.Add(Me.Button9)
        Me.panPRN_O.Controls.Add(Me.Button5)
        Me.panPRN_O.Controls.Add(Me.Button6)
        Me.panPRN_O.Location = New System.Drawing.Point(23, 132)
        Me.panPRN_O.Name = "panPRN_O"
        Me.panPRN_O.Size = New System.Drawing.Size(251, 500)
        Me.panPRN_O.TabIndex = 621
        Me.panPRN_O.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(15, 154)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(GC_A180_C01, 16)
        Me.Label15.TabIndex = 628
        Me.Label15.Text = "Label15"
        Me.Label15.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(15, 102)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(GC_A180_C01, 16)
        Me.Label14.TabIndex = 627
        Me.Label14.Text = "Label14"
        Me.Label14.Visible = False
        '
        'Button16
        '
        Me.Button16.BackColor = System.Drawing.Color.Transparent
        Me.Button16.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button16.FlatAppearance.BorderSize = 0
        Me.Button16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button16.ForeColor = System.Drawing.Color.Black
        Me.Button16.Location = New System.Drawing.Point(201, 2)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(GCP4, GC70)
        Me.Button16.TabIndex = 354
        Me.Button16.Text = "X"
        Me.Button16.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(12, 273)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(180, 30)
        Me.Label13.TabIndex = 626
        Me.Label13.Text = "核對訂單內的商品"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.Transparent
        Me.Button15.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button15.FlatAppearance.BorderSize = 0
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.ForeColor = System.Drawing.Color.Black
        Me.Button15.Location = New System.Drawing.Point(130, 153)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(105, GC41)
        Me.Button15.TabIndex = 625
        Me.Button15.Text = "物流單匯入"
        Me.Button15.UseVisualStyleBackColor = False
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.Transparent
        Me.Button14.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button14.FlatAppearance.BorderSize = 0
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.ForeColor = System.Drawing.Color.Black
        Me.Button14.Location = New System.Drawing.Point(130, 305)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(105, GC41)
        Me.Button14.TabIndex = 624
        Me.Button14.Text = "依訂單號碼"
        Me.Button14.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(11, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(187, 30)
        Me.Label11.TabIndex = 391
        Me.Label11.Text = "在左側選取要出貨的訂單"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.ErrorImage = Nothing
        Me.PictureBox2.Image = My.Resources.Resources._4_Arrow_down
        Me.PictureBox2.Location = New System.Drawing.Point(56, 58)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(25, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 392
        Me.PictureBox2.TabStop = False
        '
        'btnBout
        '
        Me.btnBout.BackColor = System.Drawing.Color.Transparent
        Me.btnBout.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnBout.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBout.FlatAppearance.BorderSize = 0
        Me.btnBout.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBout.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBout.ForeColor = System.Drawing.Color.Black
        Me.btnBout.Location = New System.Drawing.Point(130, 433)
        Me.btnBout.Name = "btnBout"
        Me.btnBout.Size = New System.Drawing.Size(105, GC41)
        Me.btnBout.TabIndex = 390
        Me.btnBout.Text = "條碼出貨"
        Me.btnBout.UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.Transparent
        Me.Button11.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button11.FlatAppearance.BorderSize = 0
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.ForeColor = System.Drawing.Color.Black
        Me.Button11.Location = New System.Drawing.Point(15, 433)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(105, GC41)
        Me.Button11.TabIndex = 389
        Me.Button11.Text = "出貨"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.ErrorImage = Nothing
        Me.PictureBox1.Image = My.Resources.Resources._4_Arrow_down
        Me.PictureBox1.Location = New System.Drawing.Point(56, 385)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(25, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 388
        Me.PictureBox1.TabStop = False
        '
        'PictureBoxGD1
        '
        Me.PictureBoxGD1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxGD1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxGD1.ErrorImage = Nothing
        Me.PictureBoxGD1.Image = My.Resources.Resources._4_Arrow_down
        Me.PictureBoxGD1.Location = New System.Drawing.Point(56, 232)
        Me.PictureBoxGD1.Name = "PictureBoxGD1"
        Me.PictureBoxGD1.Size = New System.Drawing.Size(25, 16)
        Me.PictureBoxGD1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxGD1.TabIndex = 386
        Me.PictureBoxGD1.TabStop = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.Transparent
        Me.Button10.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button10.FlatAppearance.BorderSize = 0
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.ForeColor = System.Drawing.Color.Black
        Me.Button10.Location = New System.Drawing.Point(15, 102)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(105, GC41)
        Me.Button10.TabIndex = 356
        Me.Button10.Text = "撿貨列印"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.Transparent
        Me.Button12.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button12.FlatAppearance.BorderSize = 0
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.ForeColor = System.Drawing.Color.Black
        Me.Button12.Location = New System.Drawing.Point(682, 93)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(89, GC44X)
        Me.Button12.TabIndex = 622
        Me.Button12.Text = "直接出貨"
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.Transparent
        Me.Button13.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button13.FlatAppearance.BorderSize = 0
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.ForeColor = System.Drawing.Color.Black
        Me.Button13.Location = New System.Drawing.Point(933, 93)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(72, GC44X)
        Me.Button13.TabIndex = 623
        Me.Button13.Text = "條碼"
        Me.Button13.UseVisualStyleBackColor = False
        '
        'BackgroundWorkerEdit
        '
        Me.BackgroundWorkerEdit.WorkerReportsProgress = True
        Me.BackgroundWorkerEdit.WorkerSupportsCancellation = True
        '
        'lkHelp
        '
        Me.lkHelp.ActiveLinkColor = System.Drawing.Color.Red
        Me.lkHelp.BackColor = System.Drawing.Color.Transparent
        Me.lkHelp.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lkHelp.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lkHelp.LinkColor = System.Drawing.Color.DarkRed
        Me.lkHelp.Location = New System.Drawing.Point(998, 72)
        Me.lkHelp.Name = "lkHelp"
        Me.lkHelp.Size = New System.Drawing.Size(23, 21)
        Me.lkHelp.TabIndex = 624
        Me.lkHelp.TabStop = True
        Me.lkHelp.Text = "?"
        '
        'Timer1
        '
        Me.Timer1.Interval = 3000
        '
        'TxtMaxQty
        '
        Me.TxtMaxQty.BackColor = System.Drawing.SystemColors.Window
        Me.TxtMaxQty.Location = New System.Drawing.Point(835, 10)
        Me.TxtMaxQty.Name = "TxtMaxQty"
        Me.TxtMaxQty.Size = New System.Drawing.Size(GC_orderItemMode, 22)
        Me.TxtMaxQty.TabIndex = 625
        Me.TxtMaxQty.Text = "99999"
        '
        'LinkLabKerryAPI
        '
        Me.LinkLabKerryAPI.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinkLabKerryAPI.Location = New System.Drawing.Point(675, GC70)
        Me.LinkLabKerryAPI.Name = "LinkLabKerryAPI"
        Me.LinkLabKerryAPI.Size = New System.Drawing.Size(143, 25)
        Me.LinkLabKerryAPI.TabIndex = 626
        Me.LinkLabKerryAPI.TabStop = True
        Me.LinkLabKerryAPI.Text = "嘉里大榮物流配號"
        Me.LinkLabKerryAPI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmCustOrderIn2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(1020, 736)
        Me.Controls.Add(Me.LinkLabKerryAPI)
        Me.Controls.Add(Me.lblSend)
        Me.Controls.Add(Me.AA03)
        Me.Controls.Add(Me.panPRN)
        Me.Controls.Add(Me.lkHelp)
        Me.Controls.Add(Me.panPRN_O)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.panOut)
        Me.Controls.Add(Me.panB)
        Me.Controls.Add(Me.TL1)
        Me.Controls.Add(Me.LinkLabel7)
        Me.Controls.Add(Me.LinkLabsppAPI)
        Me.Controls.Add(Me.panOut1)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.btnOut)
        Me.Controls.Add(Me.btnPrn)
        Me.Controls.Add(Me.lbl_B39)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.DataGridView3)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.TxtMaxQty)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmCustOrderIn2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmCustOrderIn2"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panOut.ResumeLayout(False)
        Me.panOut.PerformLayout()
        Me.PanelCA2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.PanelCA.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.panB.ResumeLayout(False)
        Me.panB.PerformLayout()
        Me.panOut1.ResumeLayout(False)
        Me.panOut1.PerformLayout()
        Me.panPRN.ResumeLayout(False)
        Me.panPRN.PerformLayout()
        Me.panPRN_O.ResumeLayout(False)
        Me.panPRN_O.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxGD1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
