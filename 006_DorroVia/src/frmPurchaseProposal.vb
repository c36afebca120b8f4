' This is the code-behind half of a Windows Forms class. It declares the grid columns and the
' paging, filter and sort controls that the designer half creates. It holds integer constants that
' fix each grid column's position, so code can reach cells by index. It also holds DataTables and
' paging counters that the form's other code shares as state. The constructor calls
' InitializeComponent, so every control field stays Nothing until then.
Imports System.Drawing.Printing
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPurchaseProposal
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form release its handle even if disposing the
        ' components container throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed components are
            ' left alone; components is Nothing if the designer registered no components.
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
    ''' WithEvents lets methods attach to these columns and controls through Handles clauses; each
    ''' field is Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents 訂單數 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 扣訂單 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 進貨廠商 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents 進貨價 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 建議採購量 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 單位 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 供應商量 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ComboBoxCK As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabType As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtType As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonNext As System.Windows.Forms.Button
    Friend WithEvents ButtonPrevious As System.Windows.Forms.Button
    Friend WithEvents TL As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboPage As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBoxCount As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Pan採購建議狀態 As System.Windows.Forms.Panel
    Friend WithEvents ComboC48 As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ComboSort As System.Windows.Forms.ComboBox
    Friend WithEvents Linkckad As System.Windows.Forms.LinkLabel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TxtSub1 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents lkSort As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LinkC37 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents TxtC36 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC37 As System.Windows.Forms.TextBox
    Friend WithEvents btnToPruchase_EN As Button

    ''' <summary>
    ''' Starts at -1, which can never be a valid row index in a DataGridView.
    ''' </summary>
    Public Bold_index As Integer = -1

    ''' <summary>
    ''' The three page counters are one-based, so the first page is 1, not 0.
    ''' </summary>
    Private myPage As Integer = 1       '目前頁碼
    Private myPageL As Integer = 1      '左頁碼
    Private myPageR As Integer = 1      '右頁碼
    Private myPageCount As Integer = Gz3s    '總比數
    ''' <summary>
    ''' These record the previous resize edges so the next resize can be compared against them.
    ''' </summary>
    Private PrevResizeX As Long = 0   '前一次改變大小時的 X 邊緣
    Private PrevResizeY As Long = 0   '前一次改變大小時的 Y 邊緣
    Private myDataFlag As Short = 0

    Private mycnStr As String
    Private ofd As OpenFileDialog
    Public tb1 As New DataTable
    Public xi As Integer = 0
    Dim lRetFlag As String
    ''' <summary>
    ''' Each form instance owns these tables; they are created empty when the form is built.
    ''' </summary>
    Dim mydt As New DataTable
    Dim mydt2 As New DataTable
    Dim mydt_d As New DataTable
    Dim mydt_Insert As New DataTable

    Const ColImage As Integer = 0
    Public P1 As Integer
    Public pubA01 As String
    Public myFromID As String = "1071"
    Private load_pic_x As Integer = 0   '是否已載入資料了

    'dataGridView 欄位index


    Const GzCK As Integer = 0
    Const GzG2Image As Integer = 1
    Const GzA01 As Integer = 2
    Const GzC01 As Integer = 3

    Const Gz安全存量 As Integer = 4
    Const Gz補貨點 As Integer = 5
    Const Gz庫存數 As Integer = 6
    Const Gz採購數 As Integer = 7
    Const Gz訂單數 As Integer = 8
    Const Gz扣訂單 As Integer = 9

    ''' <summary>
    ''' Positions 10 to 12, 14 and 30 to 33 have no named constant here.
    ''' </summary>
    Const Gz單位 As Integer = 13
    Const Gz庫存可用 As Integer = 15


    Const Gz平均值 As Integer = 16
    Const Gz銷售總數 As Integer = 17
    ''' <summary>
    ''' Gz1s through Gz12s run in order from 18 to 29, so the k-th one sits at Gz1s + k - 1; for k =
    ''' 5 that is 18 + 4 = 22, which equals Gz5s.
    ''' </summary>
    Const Gz1s As Integer = 18
    Const Gz2s As Integer = 19
    Const Gz3s As Integer = 20
    Const Gz4s As Integer = 21
    Const Gz5s As Integer = 22
    Const Gz6s As Integer = 23

    Const Gz7s As Integer = 24
    Const Gz8s As Integer = 25
    Const Gz9s As Integer = 26
    Const Gz10s As Integer = 27
    Const Gz11s As Integer = 28
    Const Gz12s As Integer = 29

    Const Gz已缺貨天數 As Integer = 34
    Const Gz項次 As Integer = 35
    ''' <summary>
    ''' Starts as an empty string, not Nothing, so string operations on it do not need a null check.
    ''' </summary>
    Private str紀錄_WH As String = ""
    Public mouse_flg As Boolean = False
    Private lockhw As Boolean = False
    ''' <summary>
    ''' Starts True when the form is created.
    ''' </summary>
    Private load_db As Boolean = True


#Region "建構元"

    ''' <summary>
    ''' InitializeComponent must run first, because every control field is Nothing until it does.
    ''' </summary>
    Public Sub New()
        ' 此為設計工具所需的呼叫。
        InitializeComponent()
        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
    End Sub
#End Region

End Class
