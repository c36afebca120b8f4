' Declares the designer-side half of a Windows Form: the buttons, check boxes, radio buttons, text
' boxes, combo boxes, progress bar and a grid with its typed columns, plus form-level state such
' as date strings, a DataTable, fixed document-type codes and grid column positions. The
' constructor builds the controls through InitializeComponent before anything else touches them.
' Dispose releases the designer's component container and then hands off to the base Form, so
' teardown runs in that order.
#Region "Imports 命名空間"
Imports System
Imports System.Resources

Imports System.Security.Cryptography

Imports System.ComponentModel

Imports System.Data
Imports System.Data.SqlClient

Imports System.Drawing
Imports System.Drawing.Printing

Imports System.Windows.Forms



Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.SS.UserModel
Imports NPOI.Util
Imports NPOI.DDF

Imports NPOI.XSSF.UserModel
Imports ICSharpCode


Imports Microsoft
Imports Microsoft.Office
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel

Imports EZTDLL
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class prnAPLIstP2
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets other parts of the class attach handlers with Handles
    ''' clauses. Assigning a new control to one of these fields moves those handlers to the new
    ''' instance.
    ''' </summary>
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents cmdExcel As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents cKprn0 As System.Windows.Forms.CheckBox
    Friend WithEvents rbC02 As System.Windows.Forms.RadioButton
    Friend WithEvents rbC04 As System.Windows.Forms.RadioButton
    Friend WithEvents ckPrnPs As System.Windows.Forms.CheckBox
    Friend WithEvents LabWarehouse As System.Windows.Forms.Label
    Friend WithEvents ComboWarehouse As System.Windows.Forms.ComboBox
    Friend WithEvents LabC02 As System.Windows.Forms.Label
    Friend WithEvents lblC02 As System.Windows.Forms.Label
    Friend WithEvents txtC02 As System.Windows.Forms.TextBox
    Friend WithEvents txtKW As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtDay2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtDay1 As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents LabC04 As System.Windows.Forms.Label
    Friend WithEvents txtC04 As System.Windows.Forms.TextBox
    Friend WithEvents cmdQuest As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents AA03 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComTypeIn As System.Windows.Forms.ComboBox
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents LabC23 As System.Windows.Forms.Label
    Friend WithEvents ComboC23 As System.Windows.Forms.ComboBox
    Friend WithEvents lkSort As System.Windows.Forms.LinkLabel
    Friend WithEvents ComboSort As System.Windows.Forms.ComboBox
    Friend WithEvents ck1 As System.Windows.Forms.CheckBox
    Friend WithEvents classType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents className As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' 單號 and 代號名稱 are button columns, so their cells draw as buttons and clicks arrive through the
    ''' grid's CellContentClick event. The other columns are plain text columns.
    ''' </summary>
    Friend WithEvents 單號 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents 日期 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 代號 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 代號名稱 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents 付款方式 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 應付帳款 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 已付帳款 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 未付帳款 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 聯絡方式 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Color As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 代號區分 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 交易備註 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 廠商單號 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 廠商發票 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboType As System.Windows.Forms.ComboBox

    Dim cPrnNum As String
    Const nMaxLine As Integer = 48
    ''' <summary>
    ''' Both are Long fields that start at 0, so the first size they are compared with has no
    ''' earlier size to match.
    ''' </summary>
    Private PrevResizeX As Long = 0
    Private PrevResizeY As Long = 0

    Dim mysDate As String = ""
    Dim myeDate As String = ""
    Dim my廠商ID As String = ""
    Dim my廠商名稱 As String = ""
    ''' <summary>
    ''' Public so other forms can set it. Its starting value of -1 is below any zero-based row
    ''' index.
    ''' </summary>
    Public Bold_index As Integer = -1

    ''' <summary>
    ''' Created when the form is constructed, so it is not Nothing unless some code assigns Nothing
    ''' to it.
    ''' </summary>
    Dim mydt As New DataTable

    ''' <summary>
    ''' The codes are kept as strings because they carry leading zeros, and one of them contains a
    ''' letter. Comparing them as strings keeps "014" distinct from "14".
    ''' </summary>
    Dim my_進貨 As String = "014"
    Dim my_進貨退回 As String = "016"
    Dim my_銷售退回 As String = "09R"
    Dim my_請款單 As String = "167"
    Dim my_採購預付 As String = "022"


    Dim myautoDate1 As String = ""
    Dim myautoDate2 As String = ""

    Dim myautodata As Boolean = False

    ''' <summary>
    ''' The 14 indexes run from 0 to 13 in the same order as the column fields from classType
    ''' through 交易備註. 廠商單號 and 廠商發票 have no index field here. If a column is inserted or moved,
    ''' these numbers must be shifted to match.
    ''' </summary>
    Dim CoLclassType As Object = 0
    Dim CoLclassName As Object = 1
    Dim CoL單號 As Object = 2
    Dim CoL日期 As Object = 3
    Dim CoL代號 As Object = 4
    Dim CoL代號名稱 As Object = 5
    Dim CoL付款方式 As Object = 6
    Dim CoL應付帳款 As Object = 7
    Dim CoL已付帳款 As Object = 8
    Dim CoL未付帳款 As Object = 9
    Dim CoL聯絡方式 As Object = 10
    Dim CoLColor As Object = 11
    Dim CoL代號區分 As Object = 12
    Dim CoL交易備註 As Object = 13

    ''' <summary>
    ''' InitializeComponent must run first. Every WithEvents control field stays Nothing until it
    ''' does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base Form still disposes even if disposing the contained
        ' components throws.
        Try
            ' Contained components are released only on an explicit Dispose call (disposing is
            ' True) and only when the container was actually created. components stays Nothing
            ' when the designer added no non-visual components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
