' Declares the fields of a Windows Forms inventory-change form: text boxes, combo boxes, radio
' buttons, a data grid with a binding source, and a toolbar of navigation, edit, print and close
' buttons. Alongside the controls it keeps form-level state: two data tables, a data flag, a
' connection string, public values other code can set, and a block of grid column indexes. The
' constructor builds the controls through InitializeComponent, and Dispose releases the designer's
' component container before handing off to the base form.
Imports System.Data.Sql
Imports System.Data.SqlClient

Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmInvtryChange
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets Handles clauses bind their events, and Friend access
    ''' lets other code in the same assembly reach each control directly.
    ''' </summary>
    Friend WithEvents TxtC04 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtC10 As System.Windows.Forms.TextBox
    Friend WithEvents TxtA01 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents myRS As System.Windows.Forms.BindingSource
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboA02 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtC09 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtC01 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents CSelect As System.Windows.Forms.ToolStripButton
    Friend WithEvents Cquest As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ComboC13 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC13 As System.Windows.Forms.Label
    Friend WithEvents cmdInput As System.Windows.Forms.ToolStripButton
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents TxtIn As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents AA03 As System.Windows.Forms.Label
    Friend WithEvents cmdPrint2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rbC03a As System.Windows.Forms.RadioButton
    Friend WithEvents rbC03b As System.Windows.Forms.RadioButton
    Friend WithEvents lblimg As System.Windows.Forms.Label
    Friend WithEvents txtC14 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CheckOPEN As System.Windows.Forms.CheckBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents PanLoad As System.Windows.Forms.Panel
    Friend WithEvents LabLoad As System.Windows.Forms.Label
    Friend WithEvents Cbarcode As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabEditEND As System.Windows.Forms.Label
    Friend WithEvents cmdInput2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents CprnLabel As System.Windows.Forms.ToolStripButton
    Friend WithEvents LKC03 As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' Twenty-one grid column fields run from G1D to A03, and the column constants below follow
    ''' this same order.
    ''' </summary>
    Friend WithEvents G1D As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents G1Image As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents C01 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents C01Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C05 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C07 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C03 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C04 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C06 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Unit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Loca As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents locaEdit As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents GS1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GS1cmd As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents GS2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GS2cmd As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents GS3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GS4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C08 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents A03 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Starts True for every new form instance.
    ''' </summary>
    Dim leDaBiCo_dg1 As Boolean = True

    ''' <summary>
    ''' Both start at zero for each new form instance and are Long rather than Integer.
    ''' </summary>
    Dim PrevResizeX As Long = 0
    Dim PrevResizeY As Long = 0

    ''' <summary>
    ''' Both tables are created with the form, so they start empty but never Nothing.
    ''' </summary>
    Private mydt1 As New DataTable
    Private mydt2 As New DataTable

    Dim myDataFlag As Short = 0 '0 No Data ; 1=Have Data
    ''' <summary>
    ''' Left unassigned, so it stays Nothing until some code gives it a value; using it before then
    ''' will not give a usable string.
    ''' </summary>
    Private mycnStr As String
    ''' <summary>
    ''' These start as empty strings rather than Nothing, and because they are Public, code outside
    ''' the form can set or read them.
    ''' </summary>
    Public PA01 As String = ""
    Public PItem As String = ""
    ''' <summary>
    ''' Public with a preset value, so other code may read it or replace it before the form is used.
    ''' </summary>
    Public myFromID As String = "1030"          '表單ID

    ''' <summary>
    ''' The constants count up from 0 to 20 with no gaps, one for each column field declared above.
    ''' Inserting or removing a column means shifting every later constant.
    ''' </summary>
    Private Const ColDL As Integer = 0            '刪除鈕
    Private Const ColImage As Integer = 1         'image
    ''' <summary>
    ''' ColDL and ColImage are Integer while the rest are Short; Short widens to Integer implicitly,
    ''' so both kinds work wherever an Integer index is expected.
    ''' </summary>
    Private Const ColC01 As Short = 2     '商品代號
    Private Const ColC01Name As Short = 3     '商品名稱  '帶出
    Private Const ColC05 As Short = 4     'BOM/帶出
    Private Const ColC07 As Short = 5     '/barcode  帶出
    Private Const ColC02 As Short = 6     '庫存量
    Private Const ColC03 As Short = 7     '價格
    Private Const ColC04 As Short = 8     '數量
    Private Const ColC06 As Short = 9     '金額
    Private Const ColUnit As Short = 10   '單位  '帶出
    Private Const ColLoca As Short = 11
    Private Const ColLocaEdit As Short = 12
    ''' <summary>
    ''' VB allows non-ASCII letters in identifiers, so these names compile like any other constant.
    ''' </summary>
    Private Const Col批號 As Short = 13
    Private Const Col批號cmd As Short = 14
    Private Const Col有效日 As Short = 15
    Private Const Col有效日cmd As Short = 16
    Private Const Col_GS3 As Short = 17
    Private Const Col_GS4 As Short = 18
    Private Const ColC08 As Short = 19
    Private Const ColA03 As Short = 20

    ''' <summary>
    ''' Starts at zero for each new form instance.
    ''' </summary>
    Dim load_pic_x As Integer = 0
    ''' <summary>
    ''' Starts False, so anything that checks it stays blocked until code sets it True.
    ''' </summary>
    Dim update_ok As Boolean = False  '判斷是否可以執行update欄位
    ''' <summary>
    ''' InitializeComponent must run before anything touches the control fields, because until then
    ''' every WithEvents field above is Nothing.
    ''' </summary>
    Public Sub New()
        ' 此為設計工具所需的呼叫。
        InitializeComponent()
        ' 在 InitializeComponent(  ) 呼叫之後加入任何初始設定。
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure MyBase.Dispose still runs even if releasing the components
        ' throws.
        Try
            ' When disposing is False the call comes from the finalizer, and managed objects must
            ' not be touched then. components is Nothing when the form owns no container-held
            ' components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Releases the base form's own handle and controls, and runs whether disposing is True
            ' or False.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
