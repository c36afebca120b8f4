' A Windows Forms form class declares its grid columns, text boxes, labels and buttons as
' WithEvents fields, with constants for grid column positions and private fields for form state.
' The constructor builds the controls through InitializeComponent, and Dispose releases the
' components container before the base form cleans up.
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPurchase0
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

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
    Friend WithEvents LabEditEND As System.Windows.Forms.Label
    Friend WithEvents LabType As System.Windows.Forms.Label
    Friend WithEvents ButtonInvalid As System.Windows.Forms.Button
    Friend WithEvents TxtC31 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC30 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonInvalidUn As System.Windows.Forms.Button

    Dim PrevResizeX As Long = 0
    Dim PrevResizeY As Long = 0
    Dim mydt1 As New System.Data.DataTable
    Dim mydt2 As New System.Data.DataTable
    Dim myDataFlag As Short = 0
    Dim mycnStr As String

    Public myFromID As String = "1094"
    '定义常量 記錄欄位代號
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
    Const colUnitQty As Integer = 14
    Const ColA03 As Integer = 16
    Dim prosum As Double = 0
    Dim allsum As Double = 0
    Public PA01 As String = ""

    Dim PriByReceivedID As String = ""
    Dim PrileByReceivedOK As Boolean = False
    Dim PribolEdit As Boolean = True
    Dim load_pic_x As Integer = 0

    Dim ComboC45 As New ComboBox
    Dim ComboC45S As New ComboBox
    Dim cnStr As String

    ''' <summary>
    ''' The field initializers, such as the two DataTables and the two ComboBoxes, run before
    ''' InitializeComponent in this body.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if components.Dispose throws.
        Try
            ' Disposal only runs on an explicit Dispose call and when a container exists, so the
            ' finalizer path with disposing False never touches managed components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
