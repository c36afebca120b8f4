' Declares part of a Windows Forms form with eighteen data grid column fields, fixed index
' constants for those columns, two data tables and a few public string fields a caller can set. On
' disposal it releases its designer component container, and its constructor builds the controls
' through InitializeComponent.
Imports MessagingToolkit.QRCode.Codec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMaterialReturn
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only when disposing is true and the container exists; Finally
        ' makes the base Dispose run even if releasing them throws.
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

    Friend WithEvents G1D As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents G1Image As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents C01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C02 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents C02Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C03 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C04 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Unit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C05 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C06 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GS1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GS2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GS3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GS4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C08 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C08Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C07 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents A03 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CprnLabel As System.Windows.Forms.ToolStripButton

    Dim PrevResizeX As Long = 0
    Dim PrevResizeY As Long = 0
    Dim mydt1 As New DataTable
    Dim mydt2 As New DataTable
    Dim myDataFlag As Short = 0
    Dim mycnStr As String
    ''' <summary>
    ''' These public fields start with these defaults and can be set by the caller before the form
    ''' is used.
    ''' </summary>
    Public myFromID As String = "1029"
    Public PA01 As String = ""
    Public PItem As String = ""

    ''' <summary>
    ''' Indices 0 to 17 follow the order of the column fields declared above, G1D at 0 through A03
    ''' at 17, so ColC02 at 3 matches the C02 column; reordering one list without the other would
    ''' make them disagree.
    ''' </summary>
    Const ColDL As Integer = 0
    Const ColImage As Integer = 1
    Const ColC01 As Integer = 2
    Const ColC02 As Integer = 3
    Const ColC02Name As Integer = 4
    Const ColC03 As Integer = 5
    Const ColC04 As Integer = 6
    Const ColUnit As Integer = 7
    Const ColC05 As Integer = 8
    Const ColC06 As Integer = 9
    Const Col批號 As Integer = 10
    Const Col有效日 As Integer = 11
    Const Col_GS3 As Integer = 12
    Const Col_GS4 As Integer = 13
    Const ColC08 As Integer = 14
    Const ColC08Name As Integer = 15
    Const ColC07 As Integer = 16
    Const ColA03 As Integer = 17
    Dim load_pic_x As Integer = 0

    ''' <summary>
    ''' InitializeComponent runs first so the column and control fields exist before any other code
    ''' uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
