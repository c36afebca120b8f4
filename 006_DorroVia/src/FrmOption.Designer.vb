Partial Class FrmOption
    Inherits System.Windows.Forms.Form

    'NOTE: 以下為 Windows Form 設計工具所需的程序
    'It can be modified using the Windows Form Designer.  
    '請使用 Windows Form 設計工具進行更改
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxtA01 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtC02 = New System.Windows.Forms.TextBox
        Me.TxtC01 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtC03 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtC04 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TxtC05 = New System.Windows.Forms.TextBox
        Me.CheckBoxC07 = New System.Windows.Forms.CheckBox
        Me.ComboC08 = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.ComboC09 = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ComboC10 = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.ComboC12 = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.ComboC13 = New System.Windows.Forms.ComboBox
        Me.ComboC14 = New System.Windows.Forms.ComboBox
        Me.ComboC11 = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.ComboC15 = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.ComboC16 = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.ComboC17 = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.ComboC18 = New System.Windows.Forms.ComboBox
        Me.LabC11 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.ComboC19 = New System.Windows.Forms.ComboBox
        Me.TL21 = New System.Windows.Forms.Label
        Me.ComboC21 = New System.Windows.Forms.ComboBox
        Me.TxtC20 = New System.Windows.Forms.TextBox
        Me.TL20 = New System.Windows.Forms.Label
        Me.txtC27 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtC37 = New System.Windows.Forms.TextBox
        Me.Label64 = New System.Windows.Forms.Label
        Me.txtC716 = New System.Windows.Forms.TextBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.txtC61 = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LinkLabel19 = New System.Windows.Forms.LinkLabel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txtC91 = New System.Windows.Forms.TextBox
        Me.txtC90 = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtC72 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtC62 = New System.Windows.Forms.TextBox
        Me.ComboC701 = New System.Windows.Forms.ComboBox
        Me.lblC701 = New System.Windows.Forms.Label
        Me.LinkC60 = New System.Windows.Forms.LinkLabel
        Me.LabelC103 = New System.Windows.Forms.Label
        Me.LinkC109 = New System.Windows.Forms.LinkLabel
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.ComboC36 = New System.Windows.Forms.ComboBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.ComboC109 = New System.Windows.Forms.ComboBox
        Me.ComboC103 = New System.Windows.Forms.ComboBox
        Me.ComboC60 = New System.Windows.Forms.ComboBox
        Me.ComboC46 = New System.Windows.Forms.ComboBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.ComboC24 = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Panel5_1 = New System.Windows.Forms.Panel
        Me.ComboC345 = New System.Windows.Forms.ComboBox
        Me.Label120 = New System.Windows.Forms.Label
        Me.LinkLabel29 = New System.Windows.Forms.LinkLabel
        Me.Label118 = New System.Windows.Forms.Label
        Me.ComboC321 = New System.Windows.Forms.ComboBox
        Me.LL06_1 = New System.Windows.Forms.Label
        Me.ComboC244 = New System.Windows.Forms.ComboBox
        Me.LinkLabel11 = New System.Windows.Forms.LinkLabel
        Me.txtC44 = New System.Windows.Forms.TextBox
        Me.ComboC70 = New System.Windows.Forms.ComboBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.lblC70 = New System.Windows.Forms.Label
        Me.lblC55 = New System.Windows.Forms.Label
        Me.ComboC55 = New System.Windows.Forms.ComboBox
        Me.ComboC71 = New System.Windows.Forms.ComboBox
        Me.ComboC53 = New System.Windows.Forms.ComboBox
        Me.lblC44 = New System.Windows.Forms.Label
        Me.lblC14 = New System.Windows.Forms.Label
        Me.lblC53 = New System.Windows.Forms.Label
        Me.lblC71 = New System.Windows.Forms.Label
        Me.lblC44R = New System.Windows.Forms.Label
        Me.LinkLabel17 = New System.Windows.Forms.LinkLabel
        Me.ComboC255 = New System.Windows.Forms.ComboBox
        Me.Label99 = New System.Windows.Forms.Label
        Me.PanelS41 = New System.Windows.Forms.Panel
        Me.Button3 = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.ComboC325 = New System.Windows.Forms.ComboBox
        Me.LabC325 = New System.Windows.Forms.Label
        Me.ComboC330 = New System.Windows.Forms.ComboBox
        Me.ComboC43 = New System.Windows.Forms.ComboBox
        Me.labC330 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.ComboC172 = New System.Windows.Forms.ComboBox
        Me.ComboC242 = New System.Windows.Forms.ComboBox
        Me.lblC172 = New System.Windows.Forms.Label
        Me.ComboC171 = New System.Windows.Forms.ComboBox
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label89 = New System.Windows.Forms.Label
        Me.ComboC102 = New System.Windows.Forms.ComboBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.ComboC25 = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.ComboC206 = New System.Windows.Forms.ComboBox
        Me.LabelC206 = New System.Windows.Forms.Label
        Me.ComboC160 = New System.Windows.Forms.ComboBox
        Me.lblC160 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label125 = New System.Windows.Forms.Label
        Me.ComboC402 = New System.Windows.Forms.ComboBox
        Me.ComboC362 = New System.Windows.Forms.ComboBox
        Me.Label124 = New System.Windows.Forms.Label
        Me.LabelC76 = New System.Windows.Forms.Label
        Me.LabelC264 = New System.Windows.Forms.Label
        Me.ComboC264 = New System.Windows.Forms.ComboBox
        Me.LabelC179 = New System.Windows.Forms.Label
        Me.ComboC179 = New System.Windows.Forms.ComboBox
        Me.ComboC166 = New System.Windows.Forms.ComboBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.ComboC168 = New System.Windows.Forms.ComboBox
        Me.ComboC58 = New System.Windows.Forms.ComboBox
        Me.ComboC240 = New System.Windows.Forms.ComboBox
        Me.Label88 = New System.Windows.Forms.Label
        Me.LabelC207 = New System.Windows.Forms.Label
        Me.ComboC207 = New System.Windows.Forms.ComboBox
        Me.ComboC239 = New System.Windows.Forms.ComboBox
        Me.Label87 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.btnPrnS = New System.Windows.Forms.Button
        Me.ComboC47 = New System.Windows.Forms.ComboBox
        Me.Label21x = New System.Windows.Forms.Label
        Me.txtC76 = New System.Windows.Forms.TextBox
        Me.ComboC30 = New System.Windows.Forms.ComboBox
        Me.ComboC158 = New System.Windows.Forms.ComboBox
        Me.lblC158 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.lblC58 = New System.Windows.Forms.Label
        Me.ComboC38 = New System.Windows.Forms.ComboBox
        Me.ComboC144 = New System.Windows.Forms.ComboBox
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.ComboC159 = New System.Windows.Forms.ComboBox
        Me.lblC159 = New System.Windows.Forms.Label
        Me.ComboC31 = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.ComboC59 = New System.Windows.Forms.ComboBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.ComboC117 = New System.Windows.Forms.ComboBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.panC162 = New System.Windows.Forms.Panel
        Me.TxtC32 = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.TxtC33 = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.TxtC34 = New System.Windows.Forms.MaskedTextBox
        Me.TxtC35 = New System.Windows.Forms.MaskedTextBox
        Me.ComboC104 = New System.Windows.Forms.ComboBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.ComboC41 = New System.Windows.Forms.ComboBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.LKC51 = New System.Windows.Forms.LinkLabel
        Me.ComboC51 = New System.Windows.Forms.ComboBox
        Me.lblC51 = New System.Windows.Forms.Label
        Me.ComboC710 = New System.Windows.Forms.ComboBox
        Me.Label710 = New System.Windows.Forms.Label
        Me.ComboC199 = New System.Windows.Forms.ComboBox
        Me.lblC199 = New System.Windows.Forms.Label
        Me.ComboC704 = New System.Windows.Forms.ComboBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.txtC725 = New System.Windows.Forms.TextBox
        Me.LinkLabelcost = New System.Windows.Forms.LinkLabel
        Me.ComboC116 = New System.Windows.Forms.ComboBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.ComboC56 = New System.Windows.Forms.ComboBox
        Me.lblC56 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.Panel4_0 = New System.Windows.Forms.Panel
        Me.ComboC952 = New System.Windows.Forms.ComboBox
        Me.LabC952 = New System.Windows.Forms.Label
        Me.ComboC920 = New System.Windows.Forms.ComboBox
        Me.LinkLabel28 = New System.Windows.Forms.LinkLabel
        Me.LabC921 = New System.Windows.Forms.Label
        Me.LabC837 = New System.Windows.Forms.Label
        Me.LabC929 = New System.Windows.Forms.Label
        Me.ComboC837 = New System.Windows.Forms.ComboBox
        Me.ComboC884 = New System.Windows.Forms.ComboBox
        Me.ComboC921 = New System.Windows.Forms.ComboBox
        Me.ComboC929 = New System.Windows.Forms.ComboBox
        Me.LabC884 = New System.Windows.Forms.Label
        Me.Panel8402 = New System.Windows.Forms.Panel
        Me.ComboC842 = New System.Windows.Forms.ComboBox
        Me.LabelC842 = New System.Windows.Forms.Label
        Me.ComboC841 = New System.Windows.Forms.ComboBox
        Me.LabelC841 = New System.Windows.Forms.Label
        Me.LinkLabel10 = New System.Windows.Forms.LinkLabel
        Me.LL08 = New System.Windows.Forms.Label
        Me.ComboC776 = New System.Windows.Forms.ComboBox
        Me.LinkLabel840 = New System.Windows.Forms.LinkLabel
        Me.Label97 = New System.Windows.Forms.Label
        Me.Panel4_1 = New System.Windows.Forms.Panel
        Me.ComboC887 = New System.Windows.Forms.ComboBox
        Me.LabelC887 = New System.Windows.Forms.Label
        Me.ComboC886 = New System.Windows.Forms.ComboBox
        Me.LabelC886 = New System.Windows.Forms.Label
        Me.ComboC784 = New System.Windows.Forms.ComboBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtC741 = New System.Windows.Forms.TextBox
        Me.Label96 = New System.Windows.Forms.Label
        Me.txtC740 = New System.Windows.Forms.TextBox
        Me.Label95 = New System.Windows.Forms.Label
        Me.txtC802 = New System.Windows.Forms.TextBox
        Me.Label94 = New System.Windows.Forms.Label
        Me.txtC739 = New System.Windows.Forms.TextBox
        Me.txtC738 = New System.Windows.Forms.TextBox
        Me.Label93 = New System.Windows.Forms.Label
        Me.Label92 = New System.Windows.Forms.Label
        Me.txtC801 = New System.Windows.Forms.TextBox
        Me.Label91 = New System.Windows.Forms.Label
        Me.ComboC775 = New System.Windows.Forms.ComboBox
        Me.Label90 = New System.Windows.Forms.Label
        Me.ComboC774 = New System.Windows.Forms.ComboBox
        Me.Label85 = New System.Windows.Forms.Label
        Me.ComboC773 = New System.Windows.Forms.ComboBox
        Me.Label84 = New System.Windows.Forms.Label
        Me.LinkLabel8 = New System.Windows.Forms.LinkLabel
        Me.LabelC840 = New System.Windows.Forms.Label
        Me.lkC724 = New System.Windows.Forms.LinkLabel
        Me.lblC101 = New System.Windows.Forms.LinkLabel
        Me.ComboC840 = New System.Windows.Forms.ComboBox
        Me.LKC708 = New System.Windows.Forms.LinkLabel
        Me.ComboC57 = New System.Windows.Forms.ComboBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.ComboC708 = New System.Windows.Forms.ComboBox
        Me.Label74 = New System.Windows.Forms.Label
        Me.ComboC101 = New System.Windows.Forms.ComboBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.LL08_1 = New System.Windows.Forms.Label
        Me.LabelC141 = New System.Windows.Forms.Label
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
        Me.ComboC705 = New System.Windows.Forms.ComboBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.ComboC703 = New System.Windows.Forms.ComboBox
        Me.Label703 = New System.Windows.Forms.Label
        Me.ComboC156 = New System.Windows.Forms.ComboBox
        Me.ComboC151 = New System.Windows.Forms.ComboBox
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.ComboC145 = New System.Windows.Forms.ComboBox
        Me.lblC145 = New System.Windows.Forms.Label
        Me.ComboC141 = New System.Windows.Forms.ComboBox
        Me.ComboC140 = New System.Windows.Forms.ComboBox
        Me.LabelC140 = New System.Windows.Forms.Label
        Me.ComboC118 = New System.Windows.Forms.ComboBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.ComboC107 = New System.Windows.Forms.ComboBox
        Me.ComboC108 = New System.Windows.Forms.ComboBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.ComboC22 = New System.Windows.Forms.ComboBox
        Me.LabelC22 = New System.Windows.Forms.Label
        Me.ComboC26 = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.ComboC700 = New System.Windows.Forms.ComboBox
        Me.lblC700 = New System.Windows.Forms.Label
        Me.ComboC123 = New System.Windows.Forms.ComboBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.ComboC110 = New System.Windows.Forms.ComboBox
        Me.lblC110 = New System.Windows.Forms.Label
        Me.PanPos = New System.Windows.Forms.Panel
        Me.LinkC121 = New System.Windows.Forms.LinkLabel
        Me.ComboC121 = New System.Windows.Forms.ComboBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.ComboC120 = New System.Windows.Forms.ComboBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.ComboC119 = New System.Windows.Forms.ComboBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.LinkLabelINV = New System.Windows.Forms.LinkLabel
        Me.Label43 = New System.Windows.Forms.Label
        Me.ComboC29 = New System.Windows.Forms.ComboBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.LabelLAST = New System.Windows.Forms.Label
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.txtC23 = New System.Windows.Forms.TextBox
        Me.txtC54 = New System.Windows.Forms.TextBox
        Me.txtC67 = New System.Windows.Forms.TextBox
        Me.TabControl3 = New System.Windows.Forms.TabControl
        Me.TabPage12 = New System.Windows.Forms.TabPage
        Me.Panel1_1 = New System.Windows.Forms.Panel
        Me.LabC280_3 = New System.Windows.Forms.Label
        Me.txtC282 = New System.Windows.Forms.TextBox
        Me.LabC280_2 = New System.Windows.Forms.Label
        Me.ComboC280 = New System.Windows.Forms.ComboBox
        Me.LabC280_1 = New System.Windows.Forms.Label
        Me.TxtZip = New System.Windows.Forms.TextBox
        Me.TxtAdd = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.TabPage13 = New System.Windows.Forms.TabPage
        Me.Panel1_2 = New System.Windows.Forms.Panel
        Me.LinkLabC950 = New System.Windows.Forms.LinkLabel
        Me.LabC950 = New System.Windows.Forms.Label
        Me.ComboC950 = New System.Windows.Forms.ComboBox
        Me.ComboC714 = New System.Windows.Forms.ComboBox
        Me.LinkLabC11 = New System.Windows.Forms.LinkLabel
        Me.TabPage14 = New System.Windows.Forms.TabPage
        Me.Panel1_3 = New System.Windows.Forms.Panel
        Me.ComboC836 = New System.Windows.Forms.ComboBox
        Me.LabC836 = New System.Windows.Forms.Label
        Me.LabC764 = New System.Windows.Forms.Label
        Me.ComboC764 = New System.Windows.Forms.ComboBox
        Me.ComboC162 = New System.Windows.Forms.ComboBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.TabPage15 = New System.Windows.Forms.TabPage
        Me.Panel1_4 = New System.Windows.Forms.Panel
        Me.ComboBIG = New System.Windows.Forms.ComboBox
        Me.Label106 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label104 = New System.Windows.Forms.Label
        Me.ComboC779Type = New System.Windows.Forms.ComboBox
        Me.LabC779 = New System.Windows.Forms.Label
        Me.ComboC783 = New System.Windows.Forms.ComboBox
        Me.ComboC779 = New System.Windows.Forms.ComboBox
        Me.Label102 = New System.Windows.Forms.Label
        Me.LabC780 = New System.Windows.Forms.Label
        Me.ComboC782 = New System.Windows.Forms.ComboBox
        Me.ComboC780 = New System.Windows.Forms.ComboBox
        Me.LabC782 = New System.Windows.Forms.Label
        Me.LabC781 = New System.Windows.Forms.Label
        Me.ComboC781 = New System.Windows.Forms.ComboBox
        Me.ComboC767 = New System.Windows.Forms.ComboBox
        Me.lblC767 = New System.Windows.Forms.Label
        Me.ComboC203 = New System.Windows.Forms.ComboBox
        Me.lblC203 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Panel1_5 = New System.Windows.Forms.Panel
        Me.ComboC153 = New System.Windows.Forms.ComboBox
        Me.Label153 = New System.Windows.Forms.Label
        Me.LinkLabelACC = New System.Windows.Forms.LinkLabel
        Me.panEZ = New System.Windows.Forms.Panel
        Me.Label83 = New System.Windows.Forms.Label
        Me.btnX = New System.Windows.Forms.Button
        Me.Labelmsg = New System.Windows.Forms.Label
        Me.btnRun = New System.Windows.Forms.Button
        Me.txtPathName = New System.Windows.Forms.TextBox
        Me.lblPath = New System.Windows.Forms.Label
        Me.ckPath = New System.Windows.Forms.CheckBox
        Me.btnSet = New System.Windows.Forms.Button
        Me.txtPath = New System.Windows.Forms.TextBox
        Me.Label76 = New System.Windows.Forms.Label
        Me.LinkLabel_new = New System.Windows.Forms.LinkLabel
        Me.LinkReset = New System.Windows.Forms.LinkLabel
        Me.LinkLabelpic = New System.Windows.Forms.LinkLabel
        Me.LinkLabelpicall = New System.Windows.Forms.LinkLabel
        Me.Labelpic_show = New System.Windows.Forms.Label
        Me.ComboC9001 = New System.Windows.Forms.ComboBox
        Me.Label109 = New System.Windows.Forms.Label
        Me.LinkLabel21 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel18 = New System.Windows.Forms.LinkLabel
        Me.ComboC785 = New System.Windows.Forms.ComboBox
        Me.LabC785 = New System.Windows.Forms.Label
        Me.txtC717 = New System.Windows.Forms.TextBox
        Me.ckC709 = New System.Windows.Forms.CheckBox
        Me.txtC100 = New System.Windows.Forms.TextBox
        Me.ComboC105 = New System.Windows.Forms.ComboBox
        Me.LabWarehouse = New System.Windows.Forms.Label
        Me.ComboWarehouse = New System.Windows.Forms.ComboBox
        Me.LabWarehouse2 = New System.Windows.Forms.Label
        Me.ComboC143 = New System.Windows.Forms.ComboBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.TabControl5 = New System.Windows.Forms.TabControl
        Me.TabPage18 = New System.Windows.Forms.TabPage
        Me.TabPage19 = New System.Windows.Forms.TabPage
        Me.TabControl8 = New System.Windows.Forms.TabControl
        Me.TabPage30 = New System.Windows.Forms.TabPage
        Me.Panel2_1 = New System.Windows.Forms.Panel
        Me.LinkLabel16 = New System.Windows.Forms.LinkLabel
        Me.ComboC259 = New System.Windows.Forms.ComboBox
        Me.ComboC778 = New System.Windows.Forms.ComboBox
        Me.LabC778 = New System.Windows.Forms.Label
        Me.ComboC771 = New System.Windows.Forms.ComboBox
        Me.LabC771 = New System.Windows.Forms.Label
        Me.lkC715 = New System.Windows.Forms.LinkLabel
        Me.ComboC715 = New System.Windows.Forms.ComboBox
        Me.lblC715 = New System.Windows.Forms.Label
        Me.ComboC216 = New System.Windows.Forms.ComboBox
        Me.lblC216 = New System.Windows.Forms.Label
        Me.TabPage31 = New System.Windows.Forms.TabPage
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Panel2_2_1 = New System.Windows.Forms.Panel
        Me.ComboC947 = New System.Windows.Forms.ComboBox
        Me.LabC947 = New System.Windows.Forms.Label
        Me.ComboC945 = New System.Windows.Forms.ComboBox
        Me.LabC945 = New System.Windows.Forms.Label
        Me.ComboC924 = New System.Windows.Forms.ComboBox
        Me.LabC924 = New System.Windows.Forms.Label
        Me.ComboC925 = New System.Windows.Forms.ComboBox
        Me.LabC925 = New System.Windows.Forms.Label
        Me.LinkLabeC883 = New System.Windows.Forms.LinkLabel
        Me.ComboC883 = New System.Windows.Forms.ComboBox
        Me.lblC883 = New System.Windows.Forms.Label
        Me.ComboC879 = New System.Windows.Forms.ComboBox
        Me.LabC879 = New System.Windows.Forms.Label
        Me.ComboC845 = New System.Windows.Forms.ComboBox
        Me.Label845 = New System.Windows.Forms.Label
        Me.ComboC748 = New System.Windows.Forms.ComboBox
        Me.LabC748 = New System.Windows.Forms.Label
        Me.ComboC795 = New System.Windows.Forms.ComboBox
        Me.lblC795 = New System.Windows.Forms.Label
        Me.LinkLabelC795 = New System.Windows.Forms.LinkLabel
        Me.ComboC794 = New System.Windows.Forms.ComboBox
        Me.LinkLabelPOSSET = New System.Windows.Forms.LinkLabel
        Me.LinkLabel13 = New System.Windows.Forms.LinkLabel
        Me.ComboC777 = New System.Windows.Forms.ComboBox
        Me.LabC777 = New System.Windows.Forms.Label
        Me.ComboC766 = New System.Windows.Forms.ComboBox
        Me.LabC766 = New System.Windows.Forms.Label
        Me.ComboC758 = New System.Windows.Forms.ComboBox
        Me.lblC758 = New System.Windows.Forms.Label
        Me.ComboC198 = New System.Windows.Forms.ComboBox
        Me.lblC198 = New System.Windows.Forms.Label
        Me.lblC167 = New System.Windows.Forms.Label
        Me.ComboC167 = New System.Windows.Forms.ComboBox
        Me.LinkLabelC794 = New System.Windows.Forms.LinkLabel
        Me.lblC794 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Panel2_2_2 = New System.Windows.Forms.Panel
        Me.LabC328 = New System.Windows.Forms.Label
        Me.ComboC328 = New System.Windows.Forms.ComboBox
        Me.LinkLabelC140B = New System.Windows.Forms.LinkLabel
        Me.ComboC161 = New System.Windows.Forms.ComboBox
        Me.ComboC843 = New System.Windows.Forms.ComboBox
        Me.LblC843 = New System.Windows.Forms.Label
        Me.lkC703 = New System.Windows.Forms.LinkLabel
        Me.lblC712 = New System.Windows.Forms.Label
        Me.ComboC712 = New System.Windows.Forms.ComboBox
        Me.lblC707 = New System.Windows.Forms.Label
        Me.ComboC707 = New System.Windows.Forms.ComboBox
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel
        Me.lkC707 = New System.Windows.Forms.LinkLabel
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.ComboC890 = New System.Windows.Forms.ComboBox
        Me.LabC890 = New System.Windows.Forms.Label
        Me.LinkLabel31 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel30 = New System.Windows.Forms.LinkLabel
        Me.ComboC958 = New System.Windows.Forms.ComboBox
        Me.Label123 = New System.Windows.Forms.Label
        Me.ComboC960 = New System.Windows.Forms.ComboBox
        Me.LabC960 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblC317 = New System.Windows.Forms.Label
        Me.lblC318 = New System.Windows.Forms.Label
        Me.ComboC319 = New System.Windows.Forms.ComboBox
        Me.ComboC318 = New System.Windows.Forms.ComboBox
        Me.ComboC317 = New System.Windows.Forms.ComboBox
        Me.lblC319 = New System.Windows.Forms.Label
        Me.Label119 = New System.Windows.Forms.Label
        Me.ComboC878 = New System.Windows.Forms.ComboBox
        Me.lblC878 = New System.Windows.Forms.Label
        Me.ComboC788 = New System.Windows.Forms.ComboBox
        Me.Label68 = New System.Windows.Forms.Label
        Me.ComboC885 = New System.Windows.Forms.ComboBox
        Me.Label114 = New System.Windows.Forms.Label
        Me.LinkLabel20 = New System.Windows.Forms.LinkLabel
        Me.ComboC877 = New System.Windows.Forms.ComboBox
        Me.lblC877 = New System.Windows.Forms.Label
        Me.ComboC876 = New System.Windows.Forms.ComboBox
        Me.lblC876 = New System.Windows.Forms.Label
        Me.TabPage32 = New System.Windows.Forms.TabPage
        Me.Panel2_3 = New System.Windows.Forms.Panel
        Me.ComboC762 = New System.Windows.Forms.ComboBox
        Me.LabelC762 = New System.Windows.Forms.Label
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.TabPage33 = New System.Windows.Forms.TabPage
        Me.Panel2_4 = New System.Windows.Forms.Panel
        Me.ComboC949 = New System.Windows.Forms.ComboBox
        Me.Label126 = New System.Windows.Forms.Label
        Me.LinkLabC951 = New System.Windows.Forms.LinkLabel
        Me.ComboC951 = New System.Windows.Forms.ComboBox
        Me.LabC951 = New System.Windows.Forms.Label
        Me.lblC910 = New System.Windows.Forms.Label
        Me.LinkLabelC910 = New System.Windows.Forms.LinkLabel
        Me.lbl2C910 = New System.Windows.Forms.Label
        Me.txtC910 = New System.Windows.Forms.TextBox
        Me.LabelC274 = New System.Windows.Forms.Label
        Me.ComboC274 = New System.Windows.Forms.ComboBox
        Me.ComboC839 = New System.Windows.Forms.ComboBox
        Me.Label108 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ComboC944 = New System.Windows.Forms.ComboBox
        Me.ComboC787 = New System.Windows.Forms.ComboBox
        Me.LabC787 = New System.Windows.Forms.Label
        Me.ComboC327 = New System.Windows.Forms.ComboBox
        Me.LabC327 = New System.Windows.Forms.Label
        Me.ComboC757 = New System.Windows.Forms.ComboBox
        Me.lblC757 = New System.Windows.Forms.Label
        Me.lblC173c = New System.Windows.Forms.Label
        Me.ComboC238 = New System.Windows.Forms.ComboBox
        Me.ComboC236 = New System.Windows.Forms.ComboBox
        Me.Labelc236 = New System.Windows.Forms.Label
        Me.lblC236 = New System.Windows.Forms.Label
        Me.LabelC235_MSG = New System.Windows.Forms.Label
        Me.ComboC235 = New System.Windows.Forms.ComboBox
        Me.lblC235 = New System.Windows.Forms.Label
        Me.lblC173b = New System.Windows.Forms.Label
        Me.txtC173 = New System.Windows.Forms.TextBox
        Me.lblC173 = New System.Windows.Forms.Label
        Me.TabPage20 = New System.Windows.Forms.TabPage
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Panel3_1 = New System.Windows.Forms.Panel
        Me.ComboC948 = New System.Windows.Forms.ComboBox
        Me.LabC948 = New System.Windows.Forms.Label
        Me.ComboC844 = New System.Windows.Forms.ComboBox
        Me.Label110 = New System.Windows.Forms.Label
        Me.ComboC261 = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Panel3_3 = New System.Windows.Forms.Panel
        Me.PanelC704 = New System.Windows.Forms.Panel
        Me.lblC955 = New System.Windows.Forms.Label
        Me.ComboC955 = New System.Windows.Forms.ComboBox
        Me.lblC954 = New System.Windows.Forms.Label
        Me.ComboC954 = New System.Windows.Forms.ComboBox
        Me.LinkLabel25 = New System.Windows.Forms.LinkLabel
        Me.ComboC926 = New System.Windows.Forms.ComboBox
        Me.Label98 = New System.Windows.Forms.Label
        Me.ComboC930 = New System.Windows.Forms.ComboBox
        Me.Label116 = New System.Windows.Forms.Label
        Me.ComboC882 = New System.Windows.Forms.ComboBox
        Me.LabC882 = New System.Windows.Forms.Label
        Me.ComboC749 = New System.Windows.Forms.ComboBox
        Me.Lab749 = New System.Windows.Forms.Label
        Me.ComboC875 = New System.Windows.Forms.ComboBox
        Me.Label111 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.ComboC262 = New System.Windows.Forms.ComboBox
        Me.Label101 = New System.Windows.Forms.Label
        Me.txtC296 = New System.Windows.Forms.TextBox
        Me.Label103 = New System.Windows.Forms.Label
        Me.ComboC772 = New System.Windows.Forms.ComboBox
        Me.lblC722 = New System.Windows.Forms.Label
        Me.LKC756b = New System.Windows.Forms.LinkLabel
        Me.LKC756 = New System.Windows.Forms.LinkLabel
        Me.lblC756b = New System.Windows.Forms.Label
        Me.lblC756a = New System.Windows.Forms.Label
        Me.ComboC756 = New System.Windows.Forms.ComboBox
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.ComboC768 = New System.Windows.Forms.ComboBox
        Me.Label86 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Panel3_2 = New System.Windows.Forms.Panel
        Me.ComboC942 = New System.Windows.Forms.ComboBox
        Me.Label122 = New System.Windows.Forms.Label
        Me.LinkLabelC942 = New System.Windows.Forms.LinkLabel
        Me.ComboC941 = New System.Windows.Forms.ComboBox
        Me.Label121 = New System.Windows.Forms.Label
        Me.LinkLabelC941 = New System.Windows.Forms.LinkLabel
        Me.ComboC797 = New System.Windows.Forms.ComboBox
        Me.lblC797 = New System.Windows.Forms.Label
        Me.LinkLabelC797 = New System.Windows.Forms.LinkLabel
        Me.ComboC796 = New System.Windows.Forms.ComboBox
        Me.lblC796 = New System.Windows.Forms.Label
        Me.LinkLabelC796 = New System.Windows.Forms.LinkLabel
        Me.ComboC798 = New System.Windows.Forms.ComboBox
        Me.lblC798 = New System.Windows.Forms.Label
        Me.LinkLabelC798 = New System.Windows.Forms.LinkLabel
        Me.TabPage16 = New System.Windows.Forms.TabPage
        Me.ComboC959 = New System.Windows.Forms.ComboBox
        Me.LabC959 = New System.Windows.Forms.Label
        Me.ComboC943 = New System.Windows.Forms.ComboBox
        Me.Label117 = New System.Windows.Forms.Label
        Me.ComboC889 = New System.Windows.Forms.ComboBox
        Me.LabC889 = New System.Windows.Forms.Label
        Me.ComboC888 = New System.Windows.Forms.ComboBox
        Me.Label115 = New System.Windows.Forms.Label
        Me.Label112 = New System.Windows.Forms.Label
        Me.TabPage21 = New System.Windows.Forms.TabPage
        Me.TabControl6 = New System.Windows.Forms.TabControl
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TabPageHD = New System.Windows.Forms.TabPage
        Me.TabControl4 = New System.Windows.Forms.TabControl
        Me.TabPagePRN = New System.Windows.Forms.TabPage
        Me.TabPageHDD = New System.Windows.Forms.TabPage
        Me.Panel5_2 = New System.Windows.Forms.Panel
        Me.LinkLabel27 = New System.Windows.Forms.LinkLabel
        Me.ComboC392 = New System.Windows.Forms.ComboBox
        Me.LabelC392 = New System.Windows.Forms.Label
        Me.LinkLabel26 = New System.Windows.Forms.LinkLabel
        Me.ComboC263 = New System.Windows.Forms.ComboBox
        Me.Label105 = New System.Windows.Forms.Label
        Me.LinkLabel15 = New System.Windows.Forms.LinkLabel
        Me.ComboC260 = New System.Windows.Forms.ComboBox
        Me.Label100 = New System.Windows.Forms.Label
        Me.LL06 = New System.Windows.Forms.Label
        Me.ComboC237 = New System.Windows.Forms.ComboBox
        Me.lblC237 = New System.Windows.Forms.Label
        Me.LinkLabelC83 = New System.Windows.Forms.LinkLabel
        Me.panC231 = New System.Windows.Forms.Panel
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel
        Me.ComboC232 = New System.Windows.Forms.ComboBox
        Me.txtC229 = New System.Windows.Forms.TextBox
        Me.txtC230 = New System.Windows.Forms.TextBox
        Me.txtC176 = New System.Windows.Forms.TextBox
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.ComboC227 = New System.Windows.Forms.ComboBox
        Me.btnC227 = New System.Windows.Forms.Button
        Me.Label81 = New System.Windows.Forms.Label
        Me.lblC227 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.ComboC231 = New System.Windows.Forms.ComboBox
        Me.BtnC74 = New System.Windows.Forms.Button
        Me.ComboC157 = New System.Windows.Forms.ComboBox
        Me.BtnC83 = New System.Windows.Forms.Button
        Me.lblC157 = New System.Windows.Forms.Label
        Me.ComboC83 = New System.Windows.Forms.ComboBox
        Me.lblC83 = New System.Windows.Forms.Label
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.LinkLabel24 = New System.Windows.Forms.LinkLabel
        Me.Label113 = New System.Windows.Forms.Label
        Me.LinkLabel23 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel22 = New System.Windows.Forms.LinkLabel
        Me.TxtC803 = New System.Windows.Forms.TextBox
        Me.Lab803 = New System.Windows.Forms.Label
        Me.ComboC210 = New System.Windows.Forms.ComboBox
        Me.LabelC210 = New System.Windows.Forms.Label
        Me.LabelSET = New System.Windows.Forms.Label
        Me.fbd = New System.Windows.Forms.FolderBrowserDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.Timermsg = New System.Windows.Forms.Timer(Me.components)
        Me.LinkLabel9 = New System.Windows.Forms.LinkLabel
        Me.Timerpic = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.LinkLabel12 = New System.Windows.Forms.LinkLabel
        Me.LinkLabelINV_STEP = New System.Windows.Forms.LinkLabel
        Me.LinkLabel14 = New System.Windows.Forms.LinkLabel
        Me.Label107 = New System.Windows.Forms.Label
        Me.ComboC919 = New System.Windows.Forms.ComboBox
        Me.LabC919 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5_1.SuspendLayout()
        Me.PanelS41.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.panC162.SuspendLayout()
        Me.Panel4_0.SuspendLayout()
        Me.Panel8402.SuspendLayout()
        Me.Panel4_1.SuspendLayout()
        Me.PanPos.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.Panel1_1.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.Panel1_2.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        Me.Panel1_3.SuspendLayout()
        Me.TabPage15.SuspendLayout()
        Me.Panel1_4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel1_5.SuspendLayout()
        Me.panEZ.SuspendLayout()
        Me.TabControl5.SuspendLayout()
        Me.TabPage18.SuspendLayout()
        Me.TabPage19.SuspendLayout()
        Me.TabControl8.SuspendLayout()
        Me.TabPage30.SuspendLayout()
        Me.Panel2_1.SuspendLayout()
        Me.TabPage31.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel2_2_1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel2_2_2.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPage32.SuspendLayout()
        Me.Panel2_3.SuspendLayout()
        Me.TabPage33.SuspendLayout()
        Me.Panel2_4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage20.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel3_1.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.Panel3_3.SuspendLayout()
        Me.PanelC704.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Panel3_2.SuspendLayout()
        Me.TabPage16.SuspendLayout()
        Me.TabPage21.SuspendLayout()
        Me.TabControl6.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPageHD.SuspendLayout()
        Me.TabControl4.SuspendLayout()
        Me.TabPagePRN.SuspendLayout()
        Me.TabPageHDD.SuspendLayout()
        Me.Panel5_2.SuspendLayout()
        Me.panC231.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(50, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 22)
        Me.Label4.TabIndex = 215
        Me.Label4.Text = "公司名稱"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtA01
        '
        Me.TxtA01.AcceptsReturn = True
        Me.TxtA01.Location = New System.Drawing.Point(137, 14)
        Me.TxtA01.Name = "TxtA01"
        Me.TxtA01.Size = New System.Drawing.Size(223, 22)
        Me.TxtA01.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(51, 167)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 22)
        Me.Label1.TabIndex = 217
        Me.Label1.Text = "地址"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC02
        '
        Me.TxtC02.Location = New System.Drawing.Point(193, 167)
        Me.TxtC02.Name = "TxtC02"
        Me.TxtC02.Size = New System.Drawing.Size(394, 22)
        Me.TxtC02.TabIndex = 16
        '
        'TxtC01
        '
        Me.TxtC01.Location = New System.Drawing.Point(137, 167)
        Me.TxtC01.Name = "TxtC01"
        Me.TxtC01.Size = New System.Drawing.Size(52, 22)
        Me.TxtC01.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(43, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 22)
        Me.Label2.TabIndex = 220
        Me.Label2.Text = "聯絡電話"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC03
        '
        Me.TxtC03.Location = New System.Drawing.Point(137, 108)
        Me.TxtC03.Name = "TxtC03"
        Me.TxtC03.Size = New System.Drawing.Size(223, 22)
        Me.TxtC03.TabIndex = 13
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(614, 625)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(128, 63)
        Me.Button1.TabIndex = 500
        Me.Button1.Text = "確認設定"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(634, 6)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(112, 60)
        Me.Button2.TabIndex = 600
        Me.Button2.Text = "不儲存關閉"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(50, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 22)
        Me.Label3.TabIndex = 224
        Me.Label3.Text = "EMail"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC04
        '
        Me.TxtC04.Location = New System.Drawing.Point(137, 76)
        Me.TxtC04.Name = "TxtC04"
        Me.TxtC04.Size = New System.Drawing.Size(223, 22)
        Me.TxtC04.TabIndex = 14
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(50, 197)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 22)
        Me.Label5.TabIndex = 226
        Me.Label5.Text = "發票抬頭"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC05
        '
        Me.TxtC05.Location = New System.Drawing.Point(137, 45)
        Me.TxtC05.Name = "TxtC05"
        Me.TxtC05.Size = New System.Drawing.Size(223, 22)
        Me.TxtC05.TabIndex = 17
        '
        'CheckBoxC07
        '
        Me.CheckBoxC07.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxC07.Checked = True
        Me.CheckBoxC07.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxC07.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxC07.Location = New System.Drawing.Point(797, 31)
        Me.CheckBoxC07.Name = "CheckBoxC07"
        Me.CheckBoxC07.Size = New System.Drawing.Size(132, 20)
        Me.CheckBoxC07.TabIndex = 76
        Me.CheckBoxC07.Text = "不詢問是否列印"
        Me.CheckBoxC07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxC07.UseVisualStyleBackColor = False
        Me.CheckBoxC07.Visible = False
        '
        'ComboC08
        '
        Me.ComboC08.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC08.FormattingEnabled = True
        Me.ComboC08.Location = New System.Drawing.Point(123, 12)
        Me.ComboC08.Name = "ComboC08"
        Me.ComboC08.Size = New System.Drawing.Size(136, 24)
        Me.ComboC08.TabIndex = 32
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(14, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(97, 21)
        Me.Label6.TabIndex = 231
        Me.Label6.Text = "營業模式"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(6, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 21)
        Me.Label7.TabIndex = 233
        Me.Label7.Text = "商品圖片"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC09
        '
        Me.ComboC09.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC09.FormattingEnabled = True
        Me.ComboC09.Location = New System.Drawing.Point(102, 9)
        Me.ComboC09.Name = "ComboC09"
        Me.ComboC09.Size = New System.Drawing.Size(87, 24)
        Me.ComboC09.TabIndex = 95
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(706, 822)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(99, 22)
        Me.Label8.TabIndex = 235
        Me.Label8.Text = "成本計算法"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Visible = False
        '
        'ComboC10
        '
        Me.ComboC10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC10.FormattingEnabled = True
        Me.ComboC10.Location = New System.Drawing.Point(809, 775)
        Me.ComboC10.Name = "ComboC10"
        Me.ComboC10.Size = New System.Drawing.Size(136, 24)
        Me.ComboC10.TabIndex = 234
        Me.ComboC10.Visible = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(882, 670)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(109, 30)
        Me.Label10.TabIndex = 239
        Me.Label10.Text = "進貨更新進價"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.Visible = False
        '
        'ComboC12
        '
        Me.ComboC12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC12.FormattingEnabled = True
        Me.ComboC12.Location = New System.Drawing.Point(851, 289)
        Me.ComboC12.Name = "ComboC12"
        Me.ComboC12.Size = New System.Drawing.Size(137, 24)
        Me.ComboC12.TabIndex = 238
        Me.ComboC12.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(6, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 21)
        Me.Label9.TabIndex = 241
        Me.Label9.Text = "列印格式"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC13
        '
        Me.ComboC13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC13.FormattingEnabled = True
        Me.ComboC13.Location = New System.Drawing.Point(79, 3)
        Me.ComboC13.Name = "ComboC13"
        Me.ComboC13.Size = New System.Drawing.Size(190, 24)
        Me.ComboC13.TabIndex = 72
        '
        'ComboC14
        '
        Me.ComboC14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC14.FormattingEnabled = True
        Me.ComboC14.Location = New System.Drawing.Point(340, 34)
        Me.ComboC14.Name = "ComboC14"
        Me.ComboC14.Size = New System.Drawing.Size(213, 24)
        Me.ComboC14.TabIndex = 73
        '
        'ComboC11
        '
        Me.ComboC11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC11.FormattingEnabled = True
        Me.ComboC11.Location = New System.Drawing.Point(126, 47)
        Me.ComboC11.Name = "ComboC11"
        Me.ComboC11.Size = New System.Drawing.Size(136, 24)
        Me.ComboC11.TabIndex = 40
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(13, 113)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(105, 21)
        Me.Label11.TabIndex = 245
        Me.Label11.Text = "商品代碼"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC15
        '
        Me.ComboC15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC15.FormattingEnabled = True
        Me.ComboC15.Location = New System.Drawing.Point(126, 111)
        Me.ComboC15.Name = "ComboC15"
        Me.ComboC15.Size = New System.Drawing.Size(136, 24)
        Me.ComboC15.TabIndex = 52
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(13, 146)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(105, 21)
        Me.Label12.TabIndex = 377
        Me.Label12.Text = "顧客代碼"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC16
        '
        Me.ComboC16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC16.FormattingEnabled = True
        Me.ComboC16.Location = New System.Drawing.Point(126, 144)
        Me.ComboC16.Name = "ComboC16"
        Me.ComboC16.Size = New System.Drawing.Size(136, 24)
        Me.ComboC16.TabIndex = 55
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(13, 179)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(105, 21)
        Me.Label13.TabIndex = 379
        Me.Label13.Text = "廠商代碼"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC17
        '
        Me.ComboC17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC17.FormattingEnabled = True
        Me.ComboC17.Location = New System.Drawing.Point(126, 177)
        Me.ComboC17.Name = "ComboC17"
        Me.ComboC17.Size = New System.Drawing.Size(136, 24)
        Me.ComboC17.TabIndex = 54
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(13, 213)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(105, 21)
        Me.Label14.TabIndex = 380
        Me.Label14.Text = "員工代碼"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC18
        '
        Me.ComboC18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC18.FormattingEnabled = True
        Me.ComboC18.Location = New System.Drawing.Point(126, 211)
        Me.ComboC18.Name = "ComboC18"
        Me.ComboC18.Size = New System.Drawing.Size(136, 24)
        Me.ComboC18.TabIndex = 56
        '
        'LabC11
        '
        Me.LabC11.BackColor = System.Drawing.Color.Transparent
        Me.LabC11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC11.ForeColor = System.Drawing.Color.Black
        Me.LabC11.Location = New System.Drawing.Point(13, 48)
        Me.LabC11.Name = "LabC11"
        Me.LabC11.Size = New System.Drawing.Size(105, 21)
        Me.LabC11.TabIndex = 382
        Me.LabC11.Text = "數值小數位"
        Me.LabC11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(12, 80)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(99, 21)
        Me.Label16.TabIndex = 384
        Me.Label16.Text = "使用營業稅"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC19
        '
        Me.ComboC19.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC19.FormattingEnabled = True
        Me.ComboC19.Location = New System.Drawing.Point(123, 78)
        Me.ComboC19.Name = "ComboC19"
        Me.ComboC19.Size = New System.Drawing.Size(136, 24)
        Me.ComboC19.TabIndex = 36
        '
        'TL21
        '
        Me.TL21.BackColor = System.Drawing.Color.Transparent
        Me.TL21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TL21.ForeColor = System.Drawing.Color.Black
        Me.TL21.Location = New System.Drawing.Point(181, 115)
        Me.TL21.Name = "TL21"
        Me.TL21.Size = New System.Drawing.Size(90, 21)
        Me.TL21.TabIndex = 386
        Me.TL21.Text = "交易金額"
        Me.TL21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC21
        '
        Me.ComboC21.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC21.FormattingEnabled = True
        Me.ComboC21.Location = New System.Drawing.Point(283, 115)
        Me.ComboC21.Name = "ComboC21"
        Me.ComboC21.Size = New System.Drawing.Size(78, 24)
        Me.ComboC21.TabIndex = 38
        '
        'TxtC20
        '
        Me.TxtC20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC20.Location = New System.Drawing.Point(123, 115)
        Me.TxtC20.Name = "TxtC20"
        Me.TxtC20.Size = New System.Drawing.Size(50, 22)
        Me.TxtC20.TabIndex = 37
        Me.TxtC20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TL20
        '
        Me.TL20.BackColor = System.Drawing.Color.Transparent
        Me.TL20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TL20.ForeColor = System.Drawing.Color.Black
        Me.TL20.Location = New System.Drawing.Point(3, 115)
        Me.TL20.Name = "TL20"
        Me.TL20.Size = New System.Drawing.Size(108, 21)
        Me.TL20.TabIndex = 388
        Me.TL20.Text = "稅率( 例:0.05 )"
        Me.TL20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC27
        '
        Me.txtC27.Location = New System.Drawing.Point(137, 139)
        Me.txtC27.Name = "txtC27"
        Me.txtC27.Size = New System.Drawing.Size(224, 22)
        Me.txtC27.TabIndex = 617
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(43, 139)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(87, 22)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
    End Sub
End Class
