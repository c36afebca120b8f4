' Holds the designer-side part of a Windows Forms form class, declaring its controls and grid
' columns, fixed grid column indexes, working data tables, flags and public fields that outside
' code can set or read. The constructor builds the controls through InitializeComponent, and
' Dispose releases the component container along with the form.
Option Explicit On
Option Strict On

Imports System.Data
Imports System.Data.SqlClient
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Imports System.Math
Imports NPOI.HPSF
Imports NPOI.POIFS.FileSystem
Imports NPOI.Util

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMaterialOut
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers in the class attach to these controls with Handles clauses.
    ''' </summary>
    Friend WithEvents LabLoad As Label
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents ComboC18 As ComboBox
    Friend WithEvents LabC18 As Label
    Friend WithEvents Linksummons As LinkLabel
    Friend WithEvents G1D As DataGridViewButtonColumn
    Friend WithEvents G1Image As DataGridViewImageColumn
    Friend WithEvents C01 As DataGridViewTextBoxColumn
    Friend WithEvents C02 As DataGridViewButtonColumn
    Friend WithEvents C02Name As DataGridViewTextBoxColumn
    Friend WithEvents C03 As DataGridViewTextBoxColumn
    Friend WithEvents C04 As DataGridViewTextBoxColumn
    Friend WithEvents Unit As DataGridViewTextBoxColumn
    Friend WithEvents C05 As DataGridViewTextBoxColumn
    Friend WithEvents C06 As DataGridViewTextBoxColumn
    Friend WithEvents GS1 As DataGridViewTextBoxColumn
    Friend WithEvents GS2 As DataGridViewTextBoxColumn
    Friend WithEvents GS3 As DataGridViewTextBoxColumn
    Friend WithEvents GS4 As DataGridViewTextBoxColumn
    Friend WithEvents butGS1 As DataGridViewButtonColumn
    Friend WithEvents butGS2 As DataGridViewButtonColumn
    Friend WithEvents C08 As DataGridViewTextBoxColumn
    Friend WithEvents C08Name As DataGridViewTextBoxColumn
    Friend WithEvents C07 As DataGridViewButtonColumn
    Friend WithEvents A03 As DataGridViewTextBoxColumn

    Dim PrevResizeX As Long = 0
    Dim PrevResizeY As Long = 0

    ''' <summary>
    ''' Both tables are created with the form, so they are never Nothing, though they start with no
    ''' columns or rows.
    ''' </summary>
    Dim mydt1 As New DataTable
    Dim mydt2 As New DataTable

    Dim myDataFlag As Short = 0
    Dim mycnStr As String

    ''' <summary>
    ''' Public fields can be set by whatever code creates the form, while the Dim fields are private
    ''' to the class.
    ''' </summary>
    Public PA01 As String = ""
    Public PItem As String = ""
    ''' <summary>
    ''' Each constant is a zero-based grid column position, from 0 to 19; if columns are added,
    ''' removed or reordered, these numbers must be changed to match.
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
    Const Col批號2 As Integer = 14
    Const Col有效日2 As Integer = 15
    Const ColC08 As Integer = 16
    Const ColC08Name As Integer = 17
    Const ColC07 As Integer = 18
    Const ColA03 As Integer = 19

    Public myFromID As String = "1028" '出貨

    Dim load_pic_x As Int32 = 0
    '取得入庫主鍵
    Public PriByReceivedID As String = ""
    Public PrileByReceivedOK As Boolean = False

    Public PribolEdit As Boolean = True '是否寬限可以編輯

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, since until then those fields
    ''' are Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if disposing the container throws;
        ' when disposing is False only the base call runs.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
