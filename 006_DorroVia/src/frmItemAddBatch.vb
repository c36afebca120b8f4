' Holds the designer-side half of a Windows form that centres on a data grid with check box, text
' box and combo box columns, plus a group box, two link labels, a label and a timer. Dispose
' releases the designer component container and then the base form. The constructor runs
' InitializeComponent, which creates the WithEvents controls. The class also keeps form-level
' state such as the last resize size, a load flag, data tables and a file dialog.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmItemAddBatch
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the container throws.
        Try
            ' The container is released only on an explicit Dispose call, and only if it was ever
            ' created.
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
    ''' WithEvents lets Handles clauses elsewhere in the class bind to these controls' events.
    ''' </summary>
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LinkImport As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkRemit As System.Windows.Forms.LinkLabel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' CK and C27 are check box columns, and C04, C07, C58, C48, C59 and C56 are combo box columns.
    ''' </summary>
    Friend WithEvents CK As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents A01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C04 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents C07 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents C58 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents C30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C09 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C05 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C06 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C48 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents C59 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents C27 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents num1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents s1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents s2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents o1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents o2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C56 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents C37 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C36 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C38 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    Private PrevResizeX As Long = 0
    Private PrevResizeY As Long = 0

    ''' <summary>
    ''' The flag is numeric, so 0 stands for false.
    ''' </summary>
    Dim myDataFlag As Int16 = 0      '資料是否已載入的旗號：True/False

    Dim mycnStr As String      '載入資料時用的(相關)變數

    ''' <summary>
    ''' It is Nothing until it is assigned.
    ''' </summary>
    Dim ofd As OpenFileDialog

    Public tb1 As New DataTable

#Region "變數,參數"
    Public xi As Integer = 0

    ''' <summary>
    ''' The upper bound of 3 gives four slots, indexes 0 through 3.
    ''' </summary>
    Private aReturn(3) As String
    Private lRetFlag As String

    Public mydt As New DataTable

#End Region


    Private Const ColImage As Integer = 0

    Public main_index As Integer = 0
    Public reload1 As Boolean = False
    Public P1 As Integer

    ''' <summary>
    ''' Field initializers run before InitializeComponent, so each new form of this class also
    ''' builds one frmItemWHALL.
    ''' </summary>
    Dim frmItemWH_a As New frmItemWHALL


    ''' <summary>
    ''' It is typed Object but starts as the Boolean False.
    ''' </summary>
    Dim BTxtC04L As Object = False
    Public excel_1 As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
