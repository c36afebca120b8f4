' Declares part of a Windows Forms form: a constructor that only runs InitializeComponent, a
' Dispose override that releases the component container before the base form, and the controls it
' exposes as WithEvents fields. The form has one item grid, and its columns are declared here. A
' block of integer constants names each grid column by its position. Private fields hold the
' form's working state: two DataTables, a resize position, running totals and a picture-box
' helper. A few public fields hold values that other code may read or set.
Imports EzTooL.frmBuild
Imports EzTooL.clsDW
Imports EzTooL.clsPur
Imports EzTooL.clsPrint
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPurchase3
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base form's Dispose run even if releasing the component container
        ' throws, so the window handle and child controls are still freed.
        Try
            ' Components are released only on an explicit Dispose (disposing True), not when the
            ' finalizer runs. The container is Nothing when no designer components were ever
            ' created, so the check avoids a null dereference.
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
    ''' WithEvents lets handler methods attach to these controls with Handles clauses. Replacing a
    ''' field's value moves those handlers onto the new control.
    ''' </summary>
    Friend WithEvents cmdZero As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblC11 As System.Windows.Forms.Label
    Friend WithEvents LinkLabelEMAIL As System.Windows.Forms.LinkLabel
    Friend WithEvents txtC12 As System.Windows.Forms.TextBox
    Friend WithEvents txtC10 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These grid column fields are declared in a different order from the positions in the
    ''' constants below, so read a column's index from its constant and not from its place in this
    ''' list.
    ''' </summary>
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
    Friend WithEvents BackgroundWorkerBKCk As System.ComponentModel.BackgroundWorker
    Friend WithEvents Linksummons As System.Windows.Forms.LinkLabel
    Friend WithEvents Link_請款單 As System.Windows.Forms.LinkLabel

    ''' <summary>
    ''' 變更視窗大小功能
    ''' </summary>

    Private PrevResizeX As Int64 = 0
    Private PrevResizeY As Int64 = 0

    Private mydt1 As New DataTable  '暫存該顧客的購買項目
    ''' <summary>
    ''' This table is created empty together with the form, like mydt1, so it is never Nothing, even
    ''' before it is filled.
    ''' </summary>
    Private mydt2 As New DataTable
    Private myDataFlag As Short = 0
    Private mycnStr As String
    Public myFromID As String = "1067"

#Region "變數宣告"
    ''' <summary>
    ''' These constants address grid cells by position. If a column is inserted, removed or
    ''' reordered, every index after it must change too, or reads and writes will hit the wrong
    ''' cell. ColFlag and ColA03 (15 and 16) go past the fifteen column fields declared above.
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
    Const ColC04 As Integer = 10
    Const ColC05 As Integer = 11
    Const ColC06 As Integer = 12
    Const ColQty As Integer = 13
    Const colUnitQty As Integer = 14
    Const ColFlag As Integer = 15
    Const ColA03 As Integer = 16
#End Region

    ''' <summary>
    ''' One picture-box helper is created with each form instance and lasts as long as the form
    ''' does.
    ''' </summary>
    Private objPicBox As New frmDSPicBox

    Private prtxtPhoto As String = ""   '存放程式內所顯示的商品照片
    Private prosum As Double = 0   '訂單A17總和
    Private allsum As Double = 0  '訂單A17總和+C10打包費用
    ''' <summary>
    ''' These public fields start empty or with fixed defaults, so code that reads them before
    ''' setting them gets an empty string, False, or True for the edit flag.
    ''' </summary>
    Public PA01 As String = ""  '廠商單號 
    Public PriByReceivedID As String = "" '變態件用
    Public PrileByReceivedOK As Boolean = False
    Public PribolEdit As Boolean = True
    Private load_pic_x As Integer = 0
    Private myByReceivedIDIn As String = ""

End Class
