' Declares a Windows Forms form with its linked controls, a set of data grid columns, and
' form-level state for the form's work. That state includes two data tables, fixed column
' positions, and public flags and identifiers that other code can set or read. The constructor
' builds the controls, and the Dispose override releases the designer's component container before
' the base form is disposed.
Imports System.Console
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports Aspose
Imports Aspose.Pdf
Imports System.Convert
Imports System.Drawing.Printing

Imports BarcodeLib
Imports MessagingToolkit.QRCode.Codec

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmItemReturn
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers declared with Handles attach to these controls, and assigning a new
    ''' instance to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents Linksummons As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtC14 As System.Windows.Forms.TextBox
    Friend WithEvents LKC14 As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblC11 As System.Windows.Forms.Label
    Friend WithEvents lblC14 As System.Windows.Forms.Label
    ''' <summary>
    ''' These sixteen grid columns match the sixteen position constants below, but only if the
    ''' grid's actual column order agrees with them.
    ''' </summary>
    Friend WithEvents G1D As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents G1Image As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents C01 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents C01Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C03 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Unit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C04 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C05 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C06 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GS1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GS2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GS3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GS4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents butGS1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents butGS2 As System.Windows.Forms.DataGridViewButtonColumn

    ''' <summary>
    ''' Both start at zero, so the first recorded size has no earlier value to compare against.
    ''' </summary>
    Private PrevResizeX As Long = 0
    Private PrevResizeY As Long = 0
    ''' <summary>
    ''' Both tables are created empty with the form, so code reading them before they are filled
    ''' sees no rows rather than Nothing.
    ''' </summary>
    Dim mydt1 As New DataTable
    Dim mydt2 As New DataTable
    Dim myDataFlag As Short = 0
    Dim mycnStr As String
    Public myFromID As String = "1027"
    ''' <summary>
    ''' These are fixed column indexes from 0 to 15, and every one must change if a column is
    ''' inserted, removed or reordered in the grid.
    ''' </summary>
    Const ColDL As Integer = 0
    Const ColImage As Integer = 1
    Const ColC01 As Integer = 2
    Const ColC01Name As Integer = 3
    Const ColC02 As Integer = 4
    Const ColC03 As Integer = 5
    Const ColUnit As Integer = 6
    Const ColC04 As Integer = 7
    Const ColC05 As Integer = 8
    Const ColC06 As Integer = 9
    Const Col批號 As Integer = 10
    Const Col有效日 As Integer = 11
    Const Col_GS3 As Integer = 12
    Const Col_GS4 As Integer = 13
    Const Col批號2 As Integer = 14
    Const Col有效日2 As Integer = 15

    ''' <summary>
    ''' These fields are public, so code outside the form can set them before or after it is shown.
    ''' </summary>
    Public PA01 As String = ""
    Public PItem As String = ""

    Private PrileByDailySaleOK As Boolean = False

    Public PriByReturnID As String = ""
    Public PrileByReturnOK As Boolean = False
    Public PribolEdit As Boolean = True
    Dim load_pic_x As Integer = 0
    Dim prosum As Double = 0
    Dim allsum As Double = 0

    ''' <summary>
    ''' InitializeComponent must run first, because every control field stays Nothing until it has
    ''' built them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's Dispose run even if disposing the component
        ' container throws, and components is Nothing when no container was created.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
