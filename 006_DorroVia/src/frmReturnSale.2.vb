' Holds the per-instance state of a partial form class: empty DataTables, card-transaction result
' strings, font collections and a temp-folder path, plus a constructor that builds the designer
' controls.
Option Explicit On

Imports EZTDLL.MyClass
Imports System.IO.Ports
Imports BarcodeLib
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Management

Imports System

Partial Public Class frmReturnSale
    ''' <summary>
    ''' Public, so other code can read or replace this default after the form is created.
    ''' </summary>
    Public myFromID As String = "1041"
    Private PrevResizeX As Long = 0, PrevResizeY As Long = 0
    ''' <summary>
    ''' Each table is created empty with the instance, so reads before any fill see zero rows, not
    ''' Nothing.
    ''' </summary>
    Dim mydt1 As DataTable = New DataTable()
    Dim mydt3 As DataTable = New DataTable()
    Dim mydt4 As DataTable = New DataTable()
    Dim mydt_折扣費用 As DataTable = New DataTable()
    Dim prPrintStr As String = ""
    Dim myDataFlag As Short = 0
    Dim title1 As String = ""
    Dim tbx As DataTable = New DataTable()
    Dim tby As DataTable = New DataTable()
    Dim tbz As DataTable = New DataTable()
    ''' <summary>
    ''' Starts with no fonts; fonts must be added before any can be used from it.
    ''' </summary>
    Private c自訂字形集合 As New System.Drawing.Text.PrivateFontCollection
    Private c系統字形集合 As New System.Drawing.Text.InstalledFontCollection
    ''' <summary>
    ''' Having no As clause, this field is typed Object.
    ''' </summary>
    Private c暫存資料夾 = My.Computer.FileSystem.SpecialDirectories.Temp
    Public PA01 As String = "" '系統管理-付款方式
    Public PItem As String = "" '發票類別-5 or 6
    Dim load_pic_x As Integer = 0

    Public open_cus As Boolean = False
    Dim PPC61 As String = "B"
    Dim PriByByDailySaleID As String = ""
    Dim PriByByDailySaleID_indata As String = ""
    Dim Doorid As String = ""
    ''' <summary>
    ''' All card-result fields start as empty strings until a transaction fills them.
    ''' </summary>
    Private ECRResponseCode As String = ""
    Private CardNumber As String = ""
    Private Reserve As String = ""
    Private ApprovalNo As String = ""
    Private ReferenceNo As String = ""    '退
    Private ReceiptNo As String = ""
    Private CCARD_ERR As String = ""    '退刷錯誤
    Private CCARD_STR As String = ""    '刷卡數,
    Private TransType As String = ""   '退  '刷卡方式 20 -> 以台幣消費方式刷卡,  21 -> 以外幣消費方式刷卡   
    Private HostID As String = ""
    Private CardType As String = ""
    Private TransAmount As String = ""
    Dim CCARD_COUNT As Integer = 0
    Dim my單號indata As String = ""
    Dim my單號indata2 As String = ""

    ''' <summary>
    ''' Read once during construction, so later changes to the source value do not reach this field.
    ''' </summary>
    Public O_PUC21 As String = Fun_Days.PuC21
    Public pay_text As String = ""
    Public ecpay_bool As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run here before any code touches the form's controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
