' A Windows Forms form class, split across partial class files, whose part here releases designer
' components on disposal and declares the form's controls and grid columns. It also holds fixed
' grid column indexes and the form's state fields. The constructor builds the controls through
' InitializeComponent, which must run before any control field is used.
Imports System.Data.OleDb
Imports EASYTOOLS
Imports System.ComponentModel
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Data
Imports EzTooL.NumToWords
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPurchase
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form's Dispose still runs even if releasing the
        ' component container throws.
        Try
            ' Managed components are released only when disposing is True, meaning Dispose was
            ' called explicitly. When disposing is False, they are skipped because other managed
            ' objects may already have been finalized. The components field stays Nothing when no
            ' designer components were created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets these controls be wired to handlers through Handles clauses. Friend access
    ''' makes them reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents cmdZero As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblC11 As System.Windows.Forms.Label
    Friend WithEvents LinkLabelEMAIL As System.Windows.Forms.LinkLabel
    Friend WithEvents txtC12 As System.Windows.Forms.TextBox
    Friend WithEvents txtC10 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC05 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LabeC15 As System.Windows.Forms.Label
    Friend WithEvents TxtC15 As System.Windows.Forms.TextBox
    Friend WithEvents LabEditEND As System.Windows.Forms.Label
    Friend WithEvents LabType As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtC30 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC31 As System.Windows.Forms.TextBox
    Friend WithEvents LKC05 As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelPAY1 As System.Windows.Forms.LinkLabel
    Friend WithEvents CheckBoxPAY1 As System.Windows.Forms.CheckBox
    Friend WithEvents LKC14 As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtC14 As System.Windows.Forms.TextBox
    Friend WithEvents LblC14 As System.Windows.Forms.Label
    Friend WithEvents LabC25 As System.Windows.Forms.Label
    Friend WithEvents TxtC25 As System.Windows.Forms.TextBox
    Friend WithEvents cmdOD As System.Windows.Forms.ToolStripButton
    Friend WithEvents TxtC21 As System.Windows.Forms.TextBox
    Friend WithEvents LabeC21 As System.Windows.Forms.Label
    Friend WithEvents lblC21 As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' BackgroundWorker runs its DoWork handler on a thread-pool thread. Any control updates should
    ''' happen in ProgressChanged or RunWorkerCompleted, or through Invoke, not directly from
    ''' DoWork.
    ''' </summary>
    Friend WithEvents BackgroundWorkerBKCk As System.ComponentModel.BackgroundWorker
    Friend WithEvents Linksummons As System.Windows.Forms.LinkLabel
    Friend WithEvents Link_請款單 As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdReceived As System.Windows.Forms.ToolStripButton
    Friend WithEvents G1D As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents G1Image As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents C01 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents C01Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PurQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitPur As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PurQtyMod As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Unit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C03 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C04 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C05 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C06 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Flag As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents A03 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C08 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents C09 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdInput1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents CprnLabel As System.Windows.Forms.ToolStripButton

    Dim leDaBiCo_dg1 As Boolean = True
    Dim PrevResizeX As Long = 0
    Dim PrevResizeY As Long = 0
    ''' <summary>
    ''' Both DataTables are created together with the form instance, so they are never Nothing when
    ''' form code first reads them.
    ''' </summary>
    Dim mydt1 As New DataTable
    Dim mydt2 As New DataTable
    Dim myDataFlag As Int16 = 0
    Dim mycnStr As String
    '******定義欄位名稱

    Public myFromID As String = "1067"
    ''' <summary>
    ''' These constants are grid column positions used to address cells by number. They must match
    ''' the column order set in the designer, or cell reads and writes will hit the wrong column.
    ''' For example, ColC03 is 9 and ColQty is 13, so positions 10 to 12 have no constant here.
    ''' </summary>
    Const ColDel As Integer = 0
    Const ColImage As Integer = 1
    Const ColC01 As Integer = 2
    Const ColC01Name As Integer = 3
    Const ColC02 As Integer = 4
    Const ColPurQty As Integer = 5
    Const ColUnitPur As Integer = 6
    Const ColPurQtyMod As Integer = 7
    Const ColUnit As Integer = 8
    Const ColC03 As Integer = 9
    Const ColQty As Integer = 13
    Const colUnitQty As Integer = 14
    Const ColFlag As Integer = 15
    Const ColA03 As Integer = 16
    Const ColC08 As Integer = 17
    Const ColC09 As Integer = 18
    ''' <summary>
    ''' One picture-box form is created per instance of this form when its fields initialize, before
    ''' the constructor body runs.
    ''' </summary>
    Private objPicBox As New frmDSPicBox
    Private prtxtPhoto As String = ""
    ''' <summary>
    ''' These two running totals start at zero for each new form instance.
    ''' </summary>
    Dim prosum As Double = 0
    Dim allsum As Double = 0
    Public PA01 As String = ""
    Public PriByReceivedID As String = ""
    Public PrileByReceivedOK As Boolean = False
    Public PribolEdit As Boolean = True
    Dim load_pic_x As Integer = 0   'picture 定讀只讀一次
    Dim myByReceivedIDIn As String = ""

    ''' <summary>
    ''' Field initializers run first, after the implicit base constructor call. InitializeComponent
    ''' then creates the controls; every control field above stays Nothing until that call
    ''' completes.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
