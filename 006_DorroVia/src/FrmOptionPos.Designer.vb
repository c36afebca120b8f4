Partial Class FrmOptionPos
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ComboC08 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboC11 = New System.Windows.Forms.ComboBox()
        Me.LabC11 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ComboC19 = New System.Windows.Forms.ComboBox()
        Me.TL21 = New System.Windows.Forms.Label()
        Me.ComboC21 = New System.Windows.Forms.ComboBox()
        Me.TxtC20 = New System.Windows.Forms.TextBox()
        Me.TL20 = New System.Windows.Forms.Label()
        Me.ComboC36 = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.ComboC128 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblC94a = New System.Windows.Forms.Label()
        Me.txtC94 = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.ComboC60 = New System.Windows.Forms.ComboBox()
        Me.LinkC121 = New System.Windows.Forms.LinkLabel()
        Me.ComboC121 = New System.Windows.Forms.ComboBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.LinkLabelINV = New System.Windows.Forms.LinkLabel()
        Me.ComboC120 = New System.Windows.Forms.ComboBox()
        Me.LabelC120 = New System.Windows.Forms.Label()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabControl4 = New System.Windows.Forms.TabControl()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.Panel1_1 = New System.Windows.Forms.Panel()
        Me.ComboC259 = New System.Windows.Forms.ComboBox()
        Me.ComboC110 = New System.Windows.Forms.ComboBox()
        Me.lblC110 = New System.Windows.Forms.Label()
        Me.TabPage13 = New System.Windows.Forms.TabPage()
        Me.Panel1_2 = New System.Windows.Forms.Panel()
        Me.LinkLabC950 = New System.Windows.Forms.LinkLabel()
        Me.LabC950 = New System.Windows.Forms.Label()
        Me.ComboC950 = New System.Windows.Forms.ComboBox()
        Me.ComboC762 = New System.Windows.Forms.ComboBox()
        Me.LabelC762 = New System.Windows.Forms.Label()
        Me.ComboC700 = New System.Windows.Forms.ComboBox()
        Me.lblC700 = New System.Windows.Forms.Label()
        Me.LinkLabC11 = New System.Windows.Forms.LinkLabel()
        Me.TabPage14 = New System.Windows.Forms.TabPage()
        Me.Panel1_3 = New System.Windows.Forms.Panel()
        Me.LinkLabC951 = New System.Windows.Forms.LinkLabel()
        Me.ComboC951 = New System.Windows.Forms.ComboBox()
        Me.LabC951 = New System.Windows.Forms.Label()
        Me.ComboC397 = New System.Windows.Forms.ComboBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.ComboC396 = New System.Windows.Forms.ComboBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.ComboC385 = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.ComboC274 = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ComboC785 = New System.Windows.Forms.ComboBox()
        Me.LabC785 = New System.Windows.Forms.Label()
        Me.ComboC787 = New System.Windows.Forms.ComboBox()
        Me.LabC787 = New System.Windows.Forms.Label()
        Me.ComboC327 = New System.Windows.Forms.ComboBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.ComboC123 = New System.Windows.Forms.ComboBox()
        Me.ComboC757 = New System.Windows.Forms.ComboBox()
        Me.lblC757 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ComboC246 = New System.Windows.Forms.ComboBox()
        Me.ComboC203 = New System.Windows.Forms.ComboBox()
        Me.lblC203 = New System.Windows.Forms.Label()
        Me.lblC216 = New System.Windows.Forms.Label()
        Me.ComboC304 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboC146 = New System.Windows.Forms.ComboBox()
        Me.ComboC133 = New System.Windows.Forms.ComboBox()
        Me.ComboC104 = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.PanelS21 = New System.Windows.Forms.Panel()
        Me.ComboC345 = New System.Windows.Forms.ComboBox()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.LinkLabel29 = New System.Windows.Forms.LinkLabel()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.ComboC321 = New System.Windows.Forms.ComboBox()
        Me.txtC44 = New System.Windows.Forms.TextBox()
        Me.ComboC244 = New System.Windows.Forms.ComboBox()
        Me.ComboC70 = New System.Windows.Forms.ComboBox()
        Me.lblC70 = New System.Windows.Forms.Label()
        Me.LabelC119 = New System.Windows.Forms.Label()
        Me.ComboC119 = New System.Windows.Forms.ComboBox()
        Me.lblC55 = New System.Windows.Forms.Label()
        Me.ComboC55 = New System.Windows.Forms.ComboBox()
        Me.ComboC71 = New System.Windows.Forms.ComboBox()
        Me.ComboC53 = New System.Windows.Forms.ComboBox()
        Me.ComboC13 = New System.Windows.Forms.ComboBox()
        Me.ComboC14 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblC14 = New System.Windows.Forms.Label()
        Me.lblC53 = New System.Windows.Forms.Label()
        Me.lblC71 = New System.Windows.Forms.Label()
        Me.lblC44 = New System.Windows.Forms.Label()
        Me.lblC44R = New System.Windows.Forms.Label()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.PanelS22 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ComboC43 = New System.Windows.Forms.ComboBox()
        Me.ComboC242 = New System.Windows.Forms.ComboBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.ComboC172 = New System.Windows.Forms.ComboBox()
        Me.lblC172 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.ComboC102 = New System.Windows.Forms.ComboBox()
        Me.ComboC171 = New System.Windows.Forms.ComboBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.ComboC206 = New System.Windows.Forms.ComboBox()
        Me.ComboC160 = New System.Windows.Forms.ComboBox()
        Me.lblC160 = New System.Windows.Forms.Label()
        Me.LabelC206 = New System.Windows.Forms.Label()
        Me.ComboC25 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ComboC264 = New System.Windows.Forms.ComboBox()
        Me.Labelc179 = New System.Windows.Forms.Label()
        Me.ComboC179 = New System.Windows.Forms.ComboBox()
        Me.ComboC255 = New System.Windows.Forms.ComboBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.ComboC168 = New System.Windows.Forms.ComboBox()
        Me.btnPrnS = New System.Windows.Forms.Button()
        Me.ComboC207 = New System.Windows.Forms.ComboBox()
        Me.txtC76 = New System.Windows.Forms.TextBox()
        Me.LabelC76 = New System.Windows.Forms.Label()
        Me.LabelC207 = New System.Windows.Forms.Label()
        Me.ComboC58 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ComboC166 = New System.Windows.Forms.ComboBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.ComboC144 = New System.Windows.Forms.ComboBox()
        Me.ComboC31 = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.ComboC47 = New System.Windows.Forms.ComboBox()
        Me.lblC58 = New System.Windows.Forms.Label()
        Me.Label21x = New System.Windows.Forms.Label()
        Me.ComboC30 = New System.Windows.Forms.ComboBox()
        Me.ComboC59 = New System.Windows.Forms.ComboBox()
        Me.ComboC38 = New System.Windows.Forms.ComboBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.LabelC264 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.PanelS23 = New System.Windows.Forms.Panel()
        Me.ComboC371 = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TabControl5 = New System.Windows.Forms.TabControl()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.ComboC297 = New System.Windows.Forms.ComboBox()
        Me.LabC297 = New System.Windows.Forms.Label()
        Me.LinkUnC389 = New System.Windows.Forms.LinkLabel()
        Me.LinkC389 = New System.Windows.Forms.LinkLabel()
        Me.TxtC389 = New System.Windows.Forms.TextBox()
        Me.ComboC386 = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.ComboC377 = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.ComboC374 = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.LabC389 = New System.Windows.Forms.Label()
        Me.TabPage15 = New System.Windows.Forms.TabPage()
        Me.ComboC298 = New System.Windows.Forms.ComboBox()
        Me.LabC298 = New System.Windows.Forms.Label()
        Me.LinkUnC390 = New System.Windows.Forms.LinkLabel()
        Me.LinkC390 = New System.Windows.Forms.LinkLabel()
        Me.TxtC390 = New System.Windows.Forms.TextBox()
        Me.ComboC387 = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.ComboC378 = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.ComboC375 = New System.Windows.Forms.ComboBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.LabC390 = New System.Windows.Forms.Label()
        Me.TabPage16 = New System.Windows.Forms.TabPage()
        Me.ComboC299 = New System.Windows.Forms.ComboBox()
        Me.LabC299 = New System.Windows.Forms.Label()
        Me.LinkUnC391 = New System.Windows.Forms.LinkLabel()
        Me.LinkC391 = New System.Windows.Forms.LinkLabel()
        Me.TxtC391 = New System.Windows.Forms.TextBox()
        Me.ComboC388 = New System.Windows.Forms.ComboBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.ComboC379 = New System.Windows.Forms.ComboBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.ComboC376 = New System.Windows.Forms.ComboBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.LabC391 = New System.Windows.Forms.Label()
        Me.ComboC209 = New System.Windows.Forms.ComboBox()
        Me.LabelC209 = New System.Windows.Forms.Label()
        Me.ComboC208 = New System.Windows.Forms.ComboBox()
        Me.LabelC208 = New System.Windows.Forms.Label()
        Me.ComboC127 = New System.Windows.Forms.ComboBox()
        Me.ComboC80 = New System.Windows.Forms.ComboBox()
        Me.LabelC80 = New System.Windows.Forms.Label()
        Me.ComboC132 = New System.Windows.Forms.ComboBox()
        Me.ComboC81 = New System.Windows.Forms.ComboBox()
        Me.ComboC131 = New System.Windows.Forms.ComboBox()
        Me.LabelC132 = New System.Windows.Forms.Label()
        Me.ComboC130 = New System.Windows.Forms.ComboBox()
        Me.ComboC79 = New System.Windows.Forms.ComboBox()
        Me.LabelC130 = New System.Windows.Forms.Label()
        Me.LabelC79 = New System.Windows.Forms.Label()
        Me.LabelC131 = New System.Windows.Forms.Label()
        Me.LabelC81 = New System.Windows.Forms.Label()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.PanelS34 = New System.Windows.Forms.Panel()
        Me.LinkLabel27 = New System.Windows.Forms.LinkLabel()
        Me.ComboC392 = New System.Windows.Forms.ComboBox()
        Me.LabelC392 = New System.Windows.Forms.Label()
        Me.LinkLabel26 = New System.Windows.Forms.LinkLabel()
        Me.ComboC263 = New System.Windows.Forms.ComboBox()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.LinkLabel15 = New System.Windows.Forms.LinkLabel()
        Me.ComboC260 = New System.Windows.Forms.ComboBox()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.ComboC241 = New System.Windows.Forms.ComboBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.ComboC237 = New System.Windows.Forms.ComboBox()
        Me.lblC237 = New System.Windows.Forms.Label()
        Me.LinkLabelC83 = New System.Windows.Forms.LinkLabel()
        Me.panC231 = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.ComboC232 = New System.Windows.Forms.ComboBox()
        Me.txtC229 = New System.Windows.Forms.TextBox()
        Me.txtC230 = New System.Windows.Forms.TextBox()
        Me.txtC176 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ComboC227 = New System.Windows.Forms.ComboBox()
        Me.btnC227 = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblC227 = New System.Windows.Forms.Label()
        Me.BtnC74 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ComboC231 = New System.Windows.Forms.ComboBox()
        Me.lblC112 = New System.Windows.Forms.Label()
        Me.ComboC112 = New System.Windows.Forms.ComboBox()
        Me.BtnC83 = New System.Windows.Forms.Button()
        Me.ComboC83 = New System.Windows.Forms.ComboBox()
        Me.lblC157 = New System.Windows.Forms.Label()
        Me.ComboC157 = New System.Windows.Forms.ComboBox()
        Me.lblC83 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel3_1 = New System.Windows.Forms.Panel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabPA = New System.Windows.Forms.LinkLabel()
        Me.LabPA = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ComboC320 = New System.Windows.Forms.ComboBox()
        Me.LabC320 = New System.Windows.Forms.Label()
        Me.TxtC331 = New System.Windows.Forms.TextBox()
        Me.LabC331 = New System.Windows.Forms.Label()
        Me.LinkLabPB = New System.Windows.Forms.LinkLabel()
        Me.TxtC344 = New System.Windows.Forms.TextBox()
        Me.btnC344 = New System.Windows.Forms.Button()
        Me.LabC344 = New System.Windows.Forms.Label()
        Me.TxtC343 = New System.Windows.Forms.TextBox()
        Me.LabC343 = New System.Windows.Forms.Label()
        Me.LabPB = New System.Windows.Forms.Label()
        Me.ComboC316 = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ComboC758 = New System.Windows.Forms.ComboBox()
        Me.lblC758 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ComboC204 = New System.Windows.Forms.ComboBox()
        Me.ComboC705 = New System.Windows.Forms.ComboBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.ComboC151 = New System.Windows.Forms.ComboBox()
        Me.LinkLabelC129 = New System.Windows.Forms.LinkLabel()
        Me.lblC129 = New System.Windows.Forms.Label()
        Me.ComboC129 = New System.Windows.Forms.ComboBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.PanelS33 = New System.Windows.Forms.Panel()
        Me.LabelC121_MSG = New System.Windows.Forms.Label()
        Me.PanelBK = New System.Windows.Forms.Panel()
        Me.ComboC372 = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.PanelCount = New System.Windows.Forms.Panel()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.ComboC291 = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtC294 = New System.Windows.Forms.TextBox()
        Me.txtC295 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtC292 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ComboC293 = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ComboC251 = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ComboC142 = New System.Windows.Forms.ComboBox()
        Me.lblC142 = New System.Windows.Forms.Label()
        Me.ComboC136 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ComboC135 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ComboC134 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblC93b = New System.Windows.Forms.Label()
        Me.txtC93 = New System.Windows.Forms.TextBox()
        Me.lblC93a = New System.Windows.Forms.Label()
        Me.ComboC126 = New System.Windows.Forms.ComboBox()
        Me.lblC92b = New System.Windows.Forms.Label()
        Me.txtC92 = New System.Windows.Forms.TextBox()
        Me.lblC92a = New System.Windows.Forms.Label()
        Me.ComboC125 = New System.Windows.Forms.ComboBox()
        Me.lblC125 = New System.Windows.Forms.Label()
        Me.ComboC124 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Pane3_3 = New System.Windows.Forms.Panel()
        Me.ComboC843 = New System.Windows.Forms.ComboBox()
        Me.LblC843 = New System.Windows.Forms.Label()
        Me.lblC712 = New System.Windows.Forms.Label()
        Me.ComboC712 = New System.Windows.Forms.ComboBox()
        Me.lkC703 = New System.Windows.Forms.LinkLabel()
        Me.ComboC165 = New System.Windows.Forms.ComboBox()
        Me.lblC165 = New System.Windows.Forms.Label()
        Me.lkC707 = New System.Windows.Forms.LinkLabel()
        Me.lblC707 = New System.Windows.Forms.Label()
        Me.ComboC707 = New System.Windows.Forms.ComboBox()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.ComboC22 = New System.Windows.Forms.ComboBox()
        Me.LabelC140 = New System.Windows.Forms.Label()
        Me.ComboC140 = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.LabelC141 = New System.Windows.Forms.Label()
        Me.Label703 = New System.Windows.Forms.Label()
        Me.ComboC141 = New System.Windows.Forms.ComboBox()
        Me.ComboC703 = New System.Windows.Forms.ComboBox()
        Me.ComboC117 = New System.Windows.Forms.ComboBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.lblC94b = New System.Windows.Forms.Label()
        Me.ComboWarehouse = New System.Windows.Forms.ComboBox()
        Me.LabWarehouse = New System.Windows.Forms.Label()
        Me.ComboC143 = New System.Windows.Forms.ComboBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Timermsg = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.ComboC949 = New System.Windows.Forms.ComboBox()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabControl4.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.Panel1_1.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.Panel1_2.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        Me.Panel1_3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.PanelS21.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.PanelS22.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.PanelS23.SuspendLayout()
        Me.TabControl5.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.TabPage15.SuspendLayout()
        Me.TabPage16.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.PanelS34.SuspendLayout()
        Me.panC231.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel3_1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.PanelS33.SuspendLayout()
        Me.PanelBK.SuspendLayout()
        Me.PanelCount.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.Pane3_3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(631, 502)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(114, 63)
        Me.Button1.TabIndex = 500
        Me.Button1.Text = "確認儲存"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = Global.DorroVia.My.Resources.Resources.gray_icon
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(621, 22)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(114, 55)
        Me.Button2.TabIndex = 600
        Me.Button2.Text = "不儲存關閉"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'ComboC08
        '
        Me.ComboC08.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC08.FormattingEnabled = True
        Me.ComboC08.Location = New System.Drawing.Point(124, 12)
        Me.ComboC08.Name = "ComboC08"
        Me.ComboC08.Size = New System.Drawing.Size(136, 24)
        Me.ComboC08.TabIndex = 32
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(15, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 21)
        Me.Label6.TabIndex = 231
        Me.Label6.Text = "營業模式"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC11
        '
        Me.ComboC11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC11.FormattingEnabled = True
        Me.ComboC11.Location = New System.Drawing.Point(115, 46)
        Me.ComboC11.Name = "ComboC11"
        Me.ComboC11.Size = New System.Drawing.Size(136, 24)
        Me.ComboC11.TabIndex = 40
        '
        'LabC11
        '
        Me.LabC11.BackColor = System.Drawing.Color.Transparent
        Me.LabC11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC11.ForeColor = System.Drawing.Color.Black
        Me.LabC11.Location = New System.Drawing.Point(21, 49)
        Me.LabC11.Name = "LabC11"
        Me.LabC11.Size = New System.Drawing.Size(88, 21)
        Me.LabC11.TabIndex = 382
        Me.LabC11.Text = "數值小數位"
        Me.LabC11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(26, 87)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 21)
        Me.Label16.TabIndex = 384
        Me.Label16.Text = "使用營業稅"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC19
        '
        Me.ComboC19.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC19.FormattingEnabled = True
        Me.ComboC19.Location = New System.Drawing.Point(124, 81)
        Me.ComboC19.Name = "ComboC19"
        Me.ComboC19.Size = New System.Drawing.Size(136, 24)
        Me.ComboC19.TabIndex = 36
        '
        'TL21
        '
        Me.TL21.BackColor = System.Drawing.Color.Transparent
        Me.TL21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TL21.ForeColor = System.Drawing.Color.Black
        Me.TL21.Location = New System.Drawing.Point(42, 152)
        Me.TL21.Name = "TL21"
        Me.TL21.Size = New System.Drawing.Size(72, 21)
        Me.TL21.TabIndex = 386
        Me.TL21.Text = "交易金額"
        Me.TL21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC21
        '
        Me.ComboC21.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC21.FormattingEnabled = True
        Me.ComboC21.Location = New System.Drawing.Point(124, 152)
        Me.ComboC21.Name = "ComboC21"
        Me.ComboC21.Size = New System.Drawing.Size(136, 24)
        Me.ComboC21.TabIndex = 38
        '
        'TxtC20
        '
        Me.TxtC20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC20.Location = New System.Drawing.Point(124, 117)
        Me.TxtC20.Name = "TxtC20"
        Me.TxtC20.Size = New System.Drawing.Size(136, 22)
        Me.TxtC20.TabIndex = 37
        Me.TxtC20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TL20
        '
        Me.TL20.BackColor = System.Drawing.Color.Transparent
        Me.TL20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TL20.ForeColor = System.Drawing.Color.Black
        Me.TL20.Location = New System.Drawing.Point(3, 119)
        Me.TL20.Name = "TL20"
        Me.TL20.Size = New System.Drawing.Size(111, 21)
        Me.TL20.TabIndex = 388
        Me.TL20.Text = "稅率( 例:0.05 )"
        Me.TL20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC36
        '
        Me.ComboC36.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC36.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC36.FormattingEnabled = True
        Me.ComboC36.Location = New System.Drawing.Point(115, 14)
        Me.ComboC36.Name = "ComboC36"
        Me.ComboC36.Size = New System.Drawing.Size(178, 24)
        Me.ComboC36.TabIndex = 33
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(37, 17)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(72, 21)
        Me.Label28.TabIndex = 391
        Me.Label28.Text = "交易單號"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC128
        '
        Me.ComboC128.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC128.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC128.FormattingEnabled = True
        Me.ComboC128.Location = New System.Drawing.Point(124, 46)
        Me.ComboC128.Name = "ComboC128"
        Me.ComboC128.Size = New System.Drawing.Size(87, 24)
        Me.ComboC128.TabIndex = 618
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(43, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 21)
        Me.Label4.TabIndex = 617
        Me.Label4.Text = "服務費"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC94a
        '
        Me.lblC94a.BackColor = System.Drawing.Color.Transparent
        Me.lblC94a.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC94a.ForeColor = System.Drawing.Color.Black
        Me.lblC94a.Location = New System.Drawing.Point(305, 47)
        Me.lblC94a.Name = "lblC94a"
        Me.lblC94a.Size = New System.Drawing.Size(72, 21)
        Me.lblC94a.TabIndex = 624
        Me.lblC94a.Text = "服務費%"
        Me.lblC94a.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC94
        '
        Me.txtC94.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC94.Location = New System.Drawing.Point(389, 47)
        Me.txtC94.Name = "txtC94"
        Me.txtC94.Size = New System.Drawing.Size(43, 22)
        Me.txtC94.TabIndex = 623
        Me.txtC94.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.Black
        Me.Label51.Location = New System.Drawing.Point(242, 582)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(88, 16)
        Me.Label51.TabIndex = 400
        Me.Label51.Text = "收款模式"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label51.Visible = False
        '
        'ComboC60
        '
        Me.ComboC60.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC60.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC60.FormattingEnabled = True
        Me.ComboC60.Location = New System.Drawing.Point(331, 577)
        Me.ComboC60.Name = "ComboC60"
        Me.ComboC60.Size = New System.Drawing.Size(136, 24)
        Me.ComboC60.TabIndex = 399
        Me.ComboC60.Visible = False
        '
        'LinkC121
        '
        Me.LinkC121.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkC121.BackColor = System.Drawing.Color.Transparent
        Me.LinkC121.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkC121.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkC121.LinkColor = System.Drawing.Color.Navy
        Me.LinkC121.Location = New System.Drawing.Point(222, 15)
        Me.LinkC121.Name = "LinkC121"
        Me.LinkC121.Size = New System.Drawing.Size(80, 18)
        Me.LinkC121.TabIndex = 615
        Me.LinkC121.TabStop = True
        Me.LinkC121.Text = "位置設定"
        '
        'ComboC121
        '
        Me.ComboC121.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC121.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC121.FormattingEnabled = True
        Me.ComboC121.Location = New System.Drawing.Point(123, 10)
        Me.ComboC121.Name = "ComboC121"
        Me.ComboC121.Size = New System.Drawing.Size(87, 24)
        Me.ComboC121.TabIndex = 412
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(29, 11)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(84, 18)
        Me.Label44.TabIndex = 411
        Me.Label44.Text = "消費位置"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabelINV
        '
        Me.LinkLabelINV.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabelINV.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelINV.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelINV.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabelINV.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelINV.Location = New System.Drawing.Point(440, 13)
        Me.LinkLabelINV.Name = "LinkLabelINV"
        Me.LinkLabelINV.Size = New System.Drawing.Size(78, 18)
        Me.LinkLabelINV.TabIndex = 614
        Me.LinkLabelINV.TabStop = True
        Me.LinkLabelINV.Text = "發票設定"
        '
        'ComboC120
        '
        Me.ComboC120.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC120.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC120.FormattingEnabled = True
        Me.ComboC120.Location = New System.Drawing.Point(320, 10)
        Me.ComboC120.Name = "ComboC120"
        Me.ComboC120.Size = New System.Drawing.Size(117, 24)
        Me.ComboC120.TabIndex = 413
        '
        'LabelC120
        '
        Me.LabelC120.BackColor = System.Drawing.Color.Transparent
        Me.LabelC120.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC120.ForeColor = System.Drawing.Color.Black
        Me.LabelC120.Location = New System.Drawing.Point(215, 13)
        Me.LabelC120.Name = "LabelC120"
        Me.LabelC120.Size = New System.Drawing.Size(104, 18)
        Me.LabelC120.TabIndex = 412
        Me.LabelC120.Text = "結帳列印發票"
        Me.LabelC120.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.HotTrack = True
        Me.TabControl1.Location = New System.Drawing.Point(21, 56)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(724, 441)
        Me.TabControl1.TabIndex = 609
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.TabPage2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TabPage2.Controls.Add(Me.TabControl4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(716, 412)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "基本設定"
        '
        'TabControl4
        '
        Me.TabControl4.Controls.Add(Me.TabPage12)
        Me.TabControl4.Controls.Add(Me.TabPage13)
        Me.TabControl4.Controls.Add(Me.TabPage14)
        Me.TabControl4.Location = New System.Drawing.Point(17, 11)
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.SelectedIndex = 0
        Me.TabControl4.Size = New System.Drawing.Size(693, 395)
        Me.TabControl4.TabIndex = 416
        '
        'TabPage12
        '
        Me.TabPage12.BackColor = System.Drawing.Color.Transparent
        Me.TabPage12.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.TabPage12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage12.Controls.Add(Me.Panel1_1)
        Me.TabPage12.Location = New System.Drawing.Point(4, 25)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(685, 366)
        Me.TabPage12.TabIndex = 0
        Me.TabPage12.Text = "營業模式"
        '
        'Panel1_1
        '
        Me.Panel1_1.Controls.Add(Me.ComboC259)
        Me.Panel1_1.Controls.Add(Me.ComboC21)
        Me.Panel1_1.Controls.Add(Me.ComboC08)
        Me.Panel1_1.Controls.Add(Me.TL21)
        Me.Panel1_1.Controls.Add(Me.ComboC110)
        Me.Panel1_1.Controls.Add(Me.Label6)
        Me.Panel1_1.Controls.Add(Me.lblC110)
        Me.Panel1_1.Controls.Add(Me.TxtC20)
        Me.Panel1_1.Controls.Add(Me.ComboC128)
        Me.Panel1_1.Controls.Add(Me.TL20)
        Me.Panel1_1.Controls.Add(Me.txtC94)
        Me.Panel1_1.Controls.Add(Me.Label16)
        Me.Panel1_1.Controls.Add(Me.ComboC19)
        Me.Panel1_1.Controls.Add(Me.lblC94a)
        Me.Panel1_1.Controls.Add(Me.Label4)
        Me.Panel1_1.Location = New System.Drawing.Point(6, 6)
        Me.Panel1_1.Name = "Panel1_1"
        Me.Panel1_1.Size = New System.Drawing.Size(670, 289)
        Me.Panel1_1.TabIndex = 0
        '
        'ComboC259
        '
        Me.ComboC259.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC259.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC259.FormattingEnabled = True
        Me.ComboC259.Location = New System.Drawing.Point(266, 152)
        Me.ComboC259.Name = "ComboC259"
        Me.ComboC259.Size = New System.Drawing.Size(184, 24)
        Me.ComboC259.TabIndex = 625
        '
        'ComboC110
        '
        Me.ComboC110.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC110.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC110.FormattingEnabled = True
        Me.ComboC110.Location = New System.Drawing.Point(389, 12)
        Me.ComboC110.Name = "ComboC110"
        Me.ComboC110.Size = New System.Drawing.Size(135, 24)
        Me.ComboC110.TabIndex = 406
        '
        'lblC110
        '
        Me.lblC110.BackColor = System.Drawing.Color.Transparent
        Me.lblC110.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC110.ForeColor = System.Drawing.Color.Black
        Me.lblC110.Location = New System.Drawing.Point(276, 15)
        Me.lblC110.Name = "lblC110"
        Me.lblC110.Size = New System.Drawing.Size(105, 21)
        Me.lblC110.TabIndex = 407
        Me.lblC110.Text = "是否販售服務"
        Me.lblC110.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage13
        '
        Me.TabPage13.BackColor = System.Drawing.Color.Transparent
        Me.TabPage13.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.TabPage13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage13.Controls.Add(Me.Panel1_2)
        Me.TabPage13.Location = New System.Drawing.Point(4, 25)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage13.Size = New System.Drawing.Size(685, 366)
        Me.TabPage13.TabIndex = 1
        Me.TabPage13.Text = "資料編碼"
        '
        'Panel1_2
        '
        Me.Panel1_2.Controls.Add(Me.LinkLabC950)
        Me.Panel1_2.Controls.Add(Me.LabC950)
        Me.Panel1_2.Controls.Add(Me.ComboC950)
        Me.Panel1_2.Controls.Add(Me.ComboC762)
        Me.Panel1_2.Controls.Add(Me.LabelC762)
        Me.Panel1_2.Controls.Add(Me.ComboC36)
        Me.Panel1_2.Controls.Add(Me.Label28)
        Me.Panel1_2.Controls.Add(Me.ComboC11)
        Me.Panel1_2.Controls.Add(Me.ComboC700)
        Me.Panel1_2.Controls.Add(Me.lblC700)
        Me.Panel1_2.Controls.Add(Me.LinkLabC11)
        Me.Panel1_2.Controls.Add(Me.LabC11)
        Me.Panel1_2.Location = New System.Drawing.Point(6, 6)
        Me.Panel1_2.Name = "Panel1_2"
        Me.Panel1_2.Size = New System.Drawing.Size(673, 264)
        Me.Panel1_2.TabIndex = 1
        '
        'LinkLabC950
        '
        Me.LinkLabC950.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabC950.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabC950.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabC950.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabC950.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabC950.Location = New System.Drawing.Point(259, 82)
        Me.LinkLabC950.Name = "LinkLabC950"
        Me.LinkLabC950.Size = New System.Drawing.Size(53, 21)
        Me.LinkLabC950.TabIndex = 923
        Me.LinkLabC950.TabStop = True
        Me.LinkLabC950.Text = "說明"
        '
        'LabC950
        '
        Me.LabC950.BackColor = System.Drawing.Color.Transparent
        Me.LabC950.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC950.ForeColor = System.Drawing.Color.Black
        Me.LabC950.Location = New System.Drawing.Point(3, 80)
        Me.LabC950.Name = "LabC950"
        Me.LabC950.Size = New System.Drawing.Size(106, 21)
        Me.LabC950.TabIndex = 922
        Me.LabC950.Text = "銷售明細金額"
        Me.LabC950.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC950
        '
        Me.ComboC950.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC950.FormattingEnabled = True
        Me.ComboC950.Location = New System.Drawing.Point(115, 78)
        Me.ComboC950.Name = "ComboC950"
        Me.ComboC950.Size = New System.Drawing.Size(136, 24)
        Me.ComboC950.TabIndex = 921
        '
        'ComboC762
        '
        Me.ComboC762.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC762.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC762.FormattingEnabled = True
        Me.ComboC762.Location = New System.Drawing.Point(503, 14)
        Me.ComboC762.Name = "ComboC762"
        Me.ComboC762.Size = New System.Drawing.Size(154, 24)
        Me.ComboC762.TabIndex = 920
        '
        'LabelC762
        '
        Me.LabelC762.BackColor = System.Drawing.Color.Transparent
        Me.LabelC762.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC762.ForeColor = System.Drawing.Color.Black
        Me.LabelC762.Location = New System.Drawing.Point(321, 16)
        Me.LabelC762.Name = "LabelC762"
        Me.LabelC762.Size = New System.Drawing.Size(176, 21)
        Me.LabelC762.TabIndex = 919
        Me.LabelC762.Text = "銷售總額、稅額小數點"
        Me.LabelC762.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC700
        '
        Me.ComboC700.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC700.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC700.FormattingEnabled = True
        Me.ComboC700.Location = New System.Drawing.Point(115, 109)
        Me.ComboC700.Name = "ComboC700"
        Me.ComboC700.Size = New System.Drawing.Size(136, 24)
        Me.ComboC700.TabIndex = 630
        '
        'lblC700
        '
        Me.lblC700.BackColor = System.Drawing.Color.Transparent
        Me.lblC700.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC700.ForeColor = System.Drawing.Color.Black
        Me.lblC700.Location = New System.Drawing.Point(37, 110)
        Me.lblC700.Name = "lblC700"
        Me.lblC700.Size = New System.Drawing.Size(72, 21)
        Me.lblC700.TabIndex = 631
        Me.lblC700.Text = "服務次數"
        Me.lblC700.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabC11
        '
        Me.LinkLabC11.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabC11.ForeColor = System.Drawing.Color.Black
        Me.LinkLabC11.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabC11.Location = New System.Drawing.Point(4, 48)
        Me.LinkLabC11.Name = "LinkLabC11"
        Me.LinkLabC11.Size = New System.Drawing.Size(105, 21)
        Me.LinkLabC11.TabIndex = 918
        Me.LinkLabC11.TabStop = True
        Me.LinkLabC11.Text = "數值小數位"
        Me.LinkLabC11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LinkLabC11.Visible = False
        '
        'TabPage14
        '
        Me.TabPage14.BackColor = System.Drawing.Color.Transparent
        Me.TabPage14.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.TabPage14.Controls.Add(Me.Panel1_3)
        Me.TabPage14.Location = New System.Drawing.Point(4, 25)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Size = New System.Drawing.Size(685, 366)
        Me.TabPage14.TabIndex = 2
        Me.TabPage14.Text = "操作習慣"
        '
        'Panel1_3
        '
        Me.Panel1_3.Controls.Add(Me.ComboC949)
        Me.Panel1_3.Controls.Add(Me.Label126)
        Me.Panel1_3.Controls.Add(Me.LinkLabC951)
        Me.Panel1_3.Controls.Add(Me.ComboC951)
        Me.Panel1_3.Controls.Add(Me.LabC951)
        Me.Panel1_3.Controls.Add(Me.ComboC397)
        Me.Panel1_3.Controls.Add(Me.Label56)
        Me.Panel1_3.Controls.Add(Me.ComboC396)
        Me.Panel1_3.Controls.Add(Me.Label55)
        Me.Panel1_3.Controls.Add(Me.ComboC385)
        Me.Panel1_3.Controls.Add(Me.Label45)
        Me.Panel1_3.Controls.Add(Me.LinkLabel4)
        Me.Panel1_3.Controls.Add(Me.ComboC274)
        Me.Panel1_3.Controls.Add(Me.GroupBox2)
        Me.Panel1_3.Controls.Add(Me.Label24)
        Me.Panel1_3.Controls.Add(Me.ComboC246)
        Me.Panel1_3.Controls.Add(Me.ComboC203)
        Me.Panel1_3.Controls.Add(Me.lblC203)
        Me.Panel1_3.Controls.Add(Me.lblC216)
        Me.Panel1_3.Controls.Add(Me.ComboC304)
        Me.Panel1_3.Controls.Add(Me.Label1)
        Me.Panel1_3.Controls.Add(Me.Label5)
        Me.Panel1_3.Controls.Add(Me.ComboC146)
        Me.Panel1_3.Controls.Add(Me.ComboC133)
        Me.Panel1_3.Controls.Add(Me.ComboC104)
        Me.Panel1_3.Controls.Add(Me.Label50)
        Me.Panel1_3.Location = New System.Drawing.Point(6, 6)
        Me.Panel1_3.Name = "Panel1_3"
        Me.Panel1_3.Size = New System.Drawing.Size(676, 357)
        Me.Panel1_3.TabIndex = 1
        '
        'LinkLabC951
        '
        Me.LinkLabC951.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabC951.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabC951.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabC951.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabC951.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabC951.Location = New System.Drawing.Point(274, 161)
        Me.LinkLabC951.Name = "LinkLabC951"
        Me.LinkLabC951.Size = New System.Drawing.Size(50, 21)
        Me.LinkLabC951.TabIndex = 663
        Me.LinkLabC951.TabStop = True
        Me.LinkLabC951.Text = "說明"
        '
        'ComboC951
        '
        Me.ComboC951.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC951.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC951.FormattingEnabled = True
        Me.ComboC951.Location = New System.Drawing.Point(157, 157)
        Me.ComboC951.Name = "ComboC951"
        Me.ComboC951.Size = New System.Drawing.Size(109, 24)
        Me.ComboC951.TabIndex = 662
        '
        'LabC951
        '
        Me.LabC951.BackColor = System.Drawing.Color.Transparent
        Me.LabC951.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC951.ForeColor = System.Drawing.Color.Black
        Me.LabC951.Location = New System.Drawing.Point(49, 160)
        Me.LabC951.Name = "LabC951"
        Me.LabC951.Size = New System.Drawing.Size(107, 21)
        Me.LabC951.TabIndex = 661
        Me.LabC951.Text = "明細金額欄位"
        Me.LabC951.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC397
        '
        Me.ComboC397.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC397.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC397.FormattingEnabled = True
        Me.ComboC397.Location = New System.Drawing.Point(503, 190)
        Me.ComboC397.Name = "ComboC397"
        Me.ComboC397.Size = New System.Drawing.Size(165, 24)
        Me.ComboC397.TabIndex = 660
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Black
        Me.Label56.Location = New System.Drawing.Point(344, 193)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(160, 21)
        Me.Label56.TabIndex = 659
        Me.Label56.Text = "結帳後現金付現顯示"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC396
        '
        Me.ComboC396.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC396.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC396.FormattingEnabled = True
        Me.ComboC396.Location = New System.Drawing.Point(503, 122)
        Me.ComboC396.Name = "ComboC396"
        Me.ComboC396.Size = New System.Drawing.Size(165, 24)
        Me.ComboC396.TabIndex = 658
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Black
        Me.Label55.Location = New System.Drawing.Point(361, 125)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(143, 21)
        Me.Label55.TabIndex = 657
        Me.Label55.Text = "結帳收款方式確認"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC385
        '
        Me.ComboC385.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC385.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC385.FormattingEnabled = True
        Me.ComboC385.Location = New System.Drawing.Point(503, 157)
        Me.ComboC385.Name = "ComboC385"
        Me.ComboC385.Size = New System.Drawing.Size(165, 24)
        Me.ComboC385.TabIndex = 656
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(361, 160)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(143, 21)
        Me.Label45.TabIndex = 655
        Me.Label45.Text = "打單人員輸入"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel4.Location = New System.Drawing.Point(4, 55)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(152, 16)
        Me.LinkLabel4.TabIndex = 654
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "以按鈕方式輸入商品"
        '
        'ComboC274
        '
        Me.ComboC274.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC274.FormattingEnabled = True
        Me.ComboC274.Location = New System.Drawing.Point(157, 52)
        Me.ComboC274.Name = "ComboC274"
        Me.ComboC274.Size = New System.Drawing.Size(183, 24)
        Me.ComboC274.TabIndex = 652
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ComboC785)
        Me.GroupBox2.Controls.Add(Me.LabC785)
        Me.GroupBox2.Controls.Add(Me.ComboC787)
        Me.GroupBox2.Controls.Add(Me.LabC787)
        Me.GroupBox2.Controls.Add(Me.ComboC327)
        Me.GroupBox2.Controls.Add(Me.Label98)
        Me.GroupBox2.Controls.Add(Me.ComboC123)
        Me.GroupBox2.Controls.Add(Me.ComboC757)
        Me.GroupBox2.Controls.Add(Me.lblC757)
        Me.GroupBox2.Controls.Add(Me.Label61)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 236)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(646, 118)
        Me.GroupBox2.TabIndex = 648
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "打單預帶"
        '
        'ComboC785
        '
        Me.ComboC785.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC785.FormattingEnabled = True
        Me.ComboC785.Location = New System.Drawing.Point(389, 80)
        Me.ComboC785.Name = "ComboC785"
        Me.ComboC785.Size = New System.Drawing.Size(149, 24)
        Me.ComboC785.TabIndex = 654
        '
        'LabC785
        '
        Me.LabC785.BackColor = System.Drawing.Color.Transparent
        Me.LabC785.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC785.ForeColor = System.Drawing.Color.Black
        Me.LabC785.Location = New System.Drawing.Point(260, 80)
        Me.LabC785.Name = "LabC785"
        Me.LabC785.Size = New System.Drawing.Size(124, 21)
        Me.LabC785.TabIndex = 653
        Me.LabC785.Text = "打單時明細排序"
        Me.LabC785.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC787
        '
        Me.ComboC787.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC787.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC787.FormattingEnabled = True
        Me.ComboC787.Location = New System.Drawing.Point(389, 50)
        Me.ComboC787.Name = "ComboC787"
        Me.ComboC787.Size = New System.Drawing.Size(149, 24)
        Me.ComboC787.TabIndex = 651
        '
        'LabC787
        '
        Me.LabC787.BackColor = System.Drawing.Color.Transparent
        Me.LabC787.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC787.ForeColor = System.Drawing.Color.Black
        Me.LabC787.Location = New System.Drawing.Point(263, 51)
        Me.LabC787.Name = "LabC787"
        Me.LabC787.Size = New System.Drawing.Size(120, 21)
        Me.LabC787.TabIndex = 652
        Me.LabC787.Text = "代入上次單價"
        Me.LabC787.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC327
        '
        Me.ComboC327.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC327.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC327.FormattingEnabled = True
        Me.ComboC327.Location = New System.Drawing.Point(389, 18)
        Me.ComboC327.Name = "ComboC327"
        Me.ComboC327.Size = New System.Drawing.Size(149, 24)
        Me.ComboC327.TabIndex = 418
        '
        'Label98
        '
        Me.Label98.BackColor = System.Drawing.Color.Transparent
        Me.Label98.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.ForeColor = System.Drawing.Color.Black
        Me.Label98.Location = New System.Drawing.Point(217, 21)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(166, 21)
        Me.Label98.TabIndex = 417
        Me.Label98.Text = "銷售明細服務員預帶"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC123
        '
        Me.ComboC123.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC123.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC123.FormattingEnabled = True
        Me.ComboC123.Location = New System.Drawing.Point(124, 21)
        Me.ComboC123.Name = "ComboC123"
        Me.ComboC123.Size = New System.Drawing.Size(87, 24)
        Me.ComboC123.TabIndex = 634
        '
        'ComboC757
        '
        Me.ComboC757.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC757.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC757.FormattingEnabled = True
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
    End Sub

End Class
