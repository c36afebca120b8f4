' Declares the designer-side half of a Windows Forms form. The constructor builds the controls
' through InitializeComponent, and Dispose releases the designer's component container before
' disposing the base form. The fields hold the grid, toolbar, text, label and background-worker
' controls, plus state shared across the class: two DataTables, an edit-mode flag, fixed grid
' column indexes, two running totals, and public values that code opening the form can set
' beforehand or read afterwards.
Option Explicit On
Imports EasyLib
Imports EasyLib_DB
Imports System.ComponentModel
Imports EzTooL.MyLibrary
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOtherDS1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, because the WithEvents control fields below have no
    ''' initializers and stay Nothing until it assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components is Nothing when the designer created no container-owned components, so
            ' the check avoids a null call. The work runs only when disposing is True, meaning an
            ' explicit Dispose call rather than finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placing this in Finally makes the base Form disposal run even if disposing the
            ' container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents G1A As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents cmdZero As System.Windows.Forms.ToolStripButton
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents G1D As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Linksummons As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdOD As System.Windows.Forms.ToolStripButton
    Friend WithEvents C01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdPrn As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabEditEND As System.Windows.Forms.Label
    Friend WithEvents TxtC03 As System.Windows.Forms.TextBox
    Friend WithEvents LKC02 As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtA01 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ComboC04 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents C02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ccopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents C07Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C07 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LabC18 As System.Windows.Forms.Label
    Friend WithEvents TxtC08 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents C04 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C05 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TxtC01 As System.Windows.Forms.TextBox
    Friend WithEvents C03 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Cquest As System.Windows.Forms.ToolStripButton
    Friend WithEvents CSelect As System.Windows.Forms.ToolStripButton
    Friend WithEvents TxtItem As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A BackgroundWorker runs its DoWork handler on a thread-pool thread, so that handler must not
    ''' touch these controls directly. Its completion and progress events return to the UI thread.
    ''' </summary>
    Friend WithEvents BackgroundWorkerBKCk As System.ComponentModel.BackgroundWorker
    Friend WithEvents LabType As System.Windows.Forms.Label
    Friend WithEvents TxtC02 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' As a BindingSource, it keeps a current position over its DataSource and notifies any
    ''' controls bound through it when that data changes.
    ''' </summary>
    Friend WithEvents myRS As System.Windows.Forms.BindingSource
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents LabelPAY1 As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdDS As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdInput As System.Windows.Forms.ToolStripButton
    Friend WithEvents CheckBoxPAY1 As System.Windows.Forms.CheckBox
    Friend WithEvents cmdPrn2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabC19 As System.Windows.Forms.Label
    Friend WithEvents TxtC19 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label

#Region " Windows Form Designer generated code "

    '表單縮放控制
    Private PrevResizeX As Long = 0
    Private PrevResizeY As Long = 0

    ''' <summary>
    ''' Both tables are created with the form, so they are never Nothing unless reassigned. They
    ''' start with no columns or rows.
    ''' </summary>
    Private mydt1 As New DataTable
    Private mydt2 As New DataTable
    '----------------------------------------------------------------------------
    Private myDataFlag As Short = 0 '0:新增資料 1:原有資料可異動運作 2:原有資料可按放棄還原資料


    ''' <summary>
    ''' mycnStr starts as Nothing, not an empty string, until it is assigned.
    ''' </summary>
    Private mycnStr As String
    ''' <summary>
    ''' It is public and preset to "1023", so the code opening the form can overwrite it before
    ''' showing it.
    ''' </summary>
    Public myFromID As String = "1023"

    '定義資料行
    Private Const ColAdd As Integer = 0
    ''' <summary>
    ''' These are zero-based positions in the grid. ColAdd and ColDel take 0 and 1, and the data
    ''' columns start at 2. ColC07 is 7, directly after ColC05 at 6, so each index follows a
    ''' column's position, not the number in its name. Reordering or inserting grid columns means
    ''' renumbering these constants.
    ''' </summary>
    Private Const ColDel As Integer = 1
    Private Const ColC01 As Integer = 2
    Private Const ColC02 As Integer = 3
    Private Const ColC03 As Integer = 4
    Private Const ColC04 As Integer = 5
    Private Const ColC05 As Integer = 6
    Private Const ColC07 As Integer = 7
    Private Const ColC07Name As Integer = 8


    ''' <summary>
    ''' Both totals are Doubles starting at 0, so fractional amounts add up without integer
    ''' truncation but carry binary floating-point rounding.
    ''' </summary>
    Private prosum As Double = 0
    Private allsum As Double = 0

    ''' <summary>
    ''' These public fields have defined defaults (empty strings, False, True), so code reading them
    ''' gets a known value even if the opener never sets them.
    ''' </summary>
    Public PA01 As String = ""
    Public PriByReceivedID As String = ""
    Public PrileByReceivedOK As Boolean = False
    ''' <summary>
    ''' Editing starts allowed (True) and deletion starts off (False). Both are public, so the
    ''' opener can change either before showing the form.
    ''' </summary>
    Public PribolEdit As Boolean = True 'global variable  
    Public pribolDEL As Boolean = False 'global variable  
#End Region

    Private load_pic_x As Integer = 0
    ''' <summary>
    ''' Unlike the public PriByReceivedID, this field is private and starts empty, so only code
    ''' inside this class can change it.
    ''' </summary>
    Private myByReceivedIDIn As String = ""

End Class
