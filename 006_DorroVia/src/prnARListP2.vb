' Declares the controls and working state of a Windows Forms form that lists records in a data
' grid, with filter combo boxes, date text boxes, option check boxes, sort links, a progress bar
' and Excel and print buttons. The constructor builds the controls through InitializeComponent,
' and Dispose later releases the designer-owned component container before the base form. Below
' the controls are fields for print options, a date range, a customer filter, a fixed set of text
' codes, a DataTable and a table of grid column positions.
Imports WelreZo.EZTDW
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class prnARListP2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The control fields stay Nothing until InitializeComponent runs, so any setup that touches
    ''' them must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose (disposing True), not from
            ' finalization, and only when the container was actually created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form still frees its handle and controls even if
            ' disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents LabelC05 As System.Windows.Forms.Label
    Friend WithEvents ComboC05 As System.Windows.Forms.ComboBox
    Friend WithEvents ckPrnSign As System.Windows.Forms.CheckBox
    Friend WithEvents ckMemo As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblDayE2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents cmdExcel As System.Windows.Forms.Button
    Friend WithEvents rbC02 As System.Windows.Forms.RadioButton
    Friend WithEvents rbC04 As System.Windows.Forms.RadioButton
    Friend WithEvents cKprn0 As System.Windows.Forms.CheckBox
    Friend WithEvents ckPrnPs As System.Windows.Forms.CheckBox
    Friend WithEvents LabWarehouse As System.Windows.Forms.Label
    Friend WithEvents ComboWarehouse As System.Windows.Forms.ComboBox
    Friend WithEvents ComType As System.Windows.Forms.ComboBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents LabC04 As System.Windows.Forms.Label
    Friend WithEvents lblC04 As System.Windows.Forms.Label
    Friend WithEvents txtC04 As System.Windows.Forms.TextBox
    Friend WithEvents txtKW As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDayE As System.Windows.Forms.Label
    Friend WithEvents TxtDay2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtDay1 As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents LabC02 As System.Windows.Forms.Label
    Friend WithEvents lblC02 As System.Windows.Forms.Label
    Friend WithEvents txtC02 As System.Windows.Forms.TextBox
    Friend WithEvents cmdQuest As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComTypeIn As System.Windows.Forms.ComboBox
    Friend WithEvents AA03 As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    ''' <summary>
    ''' The grid's columns are declared in a fixed sequence, from classType to 交易備註; the CoL
    ''' position fields at the end of the class number them 0 through 17 in this same order.
    ''' </summary>
    Friend WithEvents classType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents className As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 單號 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents 日期 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 收款期限 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 代號 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 代號名稱 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents 收款方式 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 應收帳款 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 應收已結清 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 應收未結清 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 應退帳款 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 應退己結清 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 應退未結清 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 聯絡方式 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Color As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 代號區分 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 交易備註 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lkSort As System.Windows.Forms.LinkLabel
    Friend WithEvents ComboSort As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboType As System.Windows.Forms.ComboBox

    Dim cPrnNum As String
    Const nMaxLine As Integer = 48
    Dim ck1 As Boolean = False
    ''' <summary>
    ''' Public and starting at -1, a value that can never be a valid row index.
    ''' </summary>
    Public Bold_index As Integer = -1
    Dim mysDate As String = "", myeDate As String = ""
    Dim my顧客ID As String = "", my顧客名稱 As String = "", myleOverdue As Boolean = False
    ''' <summary>
    ''' These codes are compared as strings, so the leading zero and the letters are significant,
    ''' and "090" will not match a numeric 90.
    ''' </summary>
    Private Const my_銷售 As String = "090" '現銷
    Private Const my_銷退 As String = "09R" '客戶退貨
    Private Const my_訂金 As String = "09L" '訂金 
    Private Const my_進貨退回 As String = "016" '進貨退回
    Private Const my_其他收入 As String = "171" '其他收入 

    Private PrevResizeX As Long = 0, PrevResizeY As Long = 0

    ''' <summary>
    ''' Created once with the form, so the same DataTable instance lasts for the form's whole
    ''' lifetime.
    ''' </summary>
    Dim mydt As New System.Data.DataTable
    Dim myautoDate1 As String = ""
    Dim myautoDate2 As String = ""
    Dim myautodata As Boolean = False
    ''' <summary>
    ''' Each position follows the column declaration order, so CoL應收未結清 = 10 refers to the eleventh
    ''' column. If columns are added, removed or reordered, these numbers must be changed to match,
    ''' or code that uses them will read the wrong column. They are typed As Object rather than
    ''' Integer.
    ''' </summary>
    Dim CoLclassType As Object = 0, CoLclassName As Object = 1, CoL單號 As Object = 2, CoL日期 As Object = 3, CoL收款期限 As Object = 4, CoL代號 As Object = 5, _
        CoL代號名稱 As Object = 6, CoL收款方式 As Object = 7, CoL應收帳款 As Object = 8, CoL應收已結清 As Object = 9, CoL應收未結清 As Object = 10, _
         CoL應退帳款 As Object = 11, CoL應退己結清 As Object = 12, CoL應退未結清 As Object = 13, CoL聯絡方式 As Object = 14, CoLColor As Object = 15, CoL代號區分 As Object = 16, CoL交易備註 As Object = 17
End Class
