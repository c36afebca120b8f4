' Declares a Windows Forms form class split across partial files, holding its constructor, its
' Dispose override and its shared state. The constructor builds the controls before any other code
' runs, and Dispose frees the designer's component container before handing off to the base form.
' The fields give named column positions for two grid layouts, several data tables, fonts
' including a private font collection, and strings and totals that start empty or zero for each
' new form instance.
Imports System
Imports System.Drawing.Text
Imports System.Windows.Forms

Imports System.Drawing.Font
Imports System.Runtime.InteropServices

Imports System.Text
Imports System.Drawing.Printing
Imports System.Management

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDSInvoiceBatch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first so the WithEvents column and button fields are assigned
    ''' before any other code uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures MyBase.Dispose still runs even if disposing the container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone; a Nothing container is also skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents C09 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Istate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CK2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents CK3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Email As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Eflag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C04 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CprnType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CgetMail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WHID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents INOrderBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnPrnVIP As System.Windows.Forms.Button
    Friend WithEvents btnPrnIp As System.Windows.Forms.Button

    Dim PrevResizeX As Long = 0
    Dim PrevResizeY As Long = 0

    Private prPrintStr As String = ""

    Dim mydt As New DataTable
    Dim mydt2 As New DataTable
    Dim mydt2X As New DataTable
    Dim mydt3 As New DataTable
    Dim mydtWH As New DataTable

    Dim aRets() As String

    Dim myDataFlag As String = "1"

    Dim sbGrid1Hand As New StringBuilder   '設定一個可變動字串變數
    ''' <summary>
    ''' These indexes must match the grid's actual column order; the values skip 11, 15, 17 and 19,
    ''' so columns at those positions have no named constant here.
    ''' </summary>
    Const GCK As Integer = 0
    Const GA01 As Integer = 1
    Const GC01 As Integer = 2
    Const GWHIDName As Integer = 3
    Const GC31 As Integer = 4
    Const GC32 As Integer = 5
    Const GCTotal As Integer = 6
    Const GCDay As Integer = 7
    Const GCName As Integer = 8
    Const GCPhone As Integer = 9
    Const GC44 As Integer = 10
    Const GC09 As Integer = 12
    Const GC19 As Integer = 13
    Const GCIstate As Integer = 14
    Const GK3 As Integer = 16
    Const GEFlag As Integer = 18
    Const GCprnType As Integer = 20
    Const GCgetMail As Integer = 21

    ''' <summary>
    ''' A separate 0-to-7 index set for another column layout; it shares numbers with the G
    ''' constants, so the two sets must not be mixed.
    ''' </summary>
    Const ColA01 As Integer = 0
    Const ColC01 As Integer = 1
    Const ColC02 As Integer = 2
    Const ColC03 As Integer = 3
    Const ColC04 As Integer = 4
    Const ColC05 As Integer = 5
    Const Colfree As Integer = 6
    Const Col單價 As Integer = 7

    ''' <summary>
    ''' With As New on several names, VB creates a distinct DataTable for each of tbx, tby and tbz
    ''' rather than one shared table.
    ''' </summary>
    Dim tbx, tby, tbz As New DataTable
    Dim lReturn As Boolean = False
    Dim strOrderA01 As String = ""

#Region "字體設定"
    Dim mainFont As Font
    Dim mainFont1 As Font
    Dim mainFont2 As Font
#End Region

    Private c自訂字形集合 As New PrivateFontCollection()

    '「系統的字型集合」的物件
    Private c系統字形集合 As New InstalledFontCollection()

    '檔案轉為 InputStream
    Private c字形檔陣列() As Byte

    '字型檔暫存資料夾
    Private c暫存資料夾 As Object = My.Computer.FileSystem.SpecialDirectories.Temp

    '輸出的字形
    Private c輸出字形 As FontFamily

    Dim InvoName As String = ""
    Dim open_one As Boolean = False
    Dim TAX_ONE1 As String = "B"
    Dim re_vis As Boolean = False

    Dim money_1 As Double = 0
    Dim money_2 As Double = 0
    Dim money_3 As Double = 0
    Dim first_saleno As String = ""

    Dim my_銷售單號_in As String = ""
    Dim my_日期L As String = ""
    Dim my_日期R As String = ""
    Dim my_WHID As String = ""
    Dim my_來源frmName As String = ""

End Class
