' Declares the shared state of a partial class: column index constants for two grids, three data
' tables, running totals, and public fields that other code can read or set, plus a constructor
' that runs InitializeComponent.
Imports System.Data
Imports System.Data.OleDb
Imports System.Web.Mail
Imports DorroVia.BLFunction
Imports EZTDLL.EZTfunction

Imports Microsoft.VisualBasic
Imports EZTSlogic




Partial Public Class frmItemReceived2


    Private PrevResizeX As Long = 0
    Private PrevResizeY As Long = 0
    Private mydt1 As New DataTable
    Private mydt2 As New DataTable
    Private mydt3 As New DataTable
    Private myDataFlag As Int16 = 0
    Private mycnStr As String
    'public 可以在別的FORM宣告  PRIVATE不行
    Public myFromID As String = "1026"

    '接受商品Grid 1
    Private Const ColDel As Integer = 0        '刪除鈕
    ''' <summary>
    ''' First-grid column indexes run contiguously from 0 to 19, so inserting a column means
    ''' shifting every later constant.
    ''' </summary>
    Private Const ColImage As Integer = 1
    Private Const ColC01 As Integer = 2
    Private Const ColC01Name As Integer = 3
    Private Const ColC02 As Integer = 4
    Private Const ColC03 As Integer = 5
    Private Const ColC04 As Integer = 6
    Private Const ColUnit As Integer = 7
    Private Const ColC05 As Integer = 8
    Private Const ColC06 As Integer = 9
    Private Const ColC07 As Integer = 10
    Private Const ColC08 As Integer = 11
    Private Const ColC09 As Integer = 12
    Private Const ColC10 As Integer = 13        '效期
    Private Const ColAmt As Integer = 14
    Private Const ColQty As Integer = 15
    Private Const Colop1 As Integer = 16
    Private Const ColFlag As Integer = 17
    Private Const ColA03 As Integer = 18
    Private Const ColC12 As Integer = 19

    '追價商品 Grid2
    Private Const Col2Del As Integer = 0       '刪除鈕
    ''' <summary>
    ''' Second-grid indexes are numbered independently from 0 to 7, so a value here may repeat one
    ''' used by the first grid.
    ''' </summary>
    Private Const Col2C01 As Integer = 1
    Private Const Col2C01Name As Integer = 2
    Private Const Col2C02 As Integer = 3
    Private Const Col2C03 As Integer = 4
    Private Const Col2C04 As Integer = 5
    Private Const ColNC02 As Integer = 6       'AH02之s05(規格 ) 不可接收空白值 就不用大於零
    Private Const Col2C08 As Integer = 7

    Private prosum As Double = 0
    Private prosum2 As Double = 0
    Private allsum As Double = 0
    Private myNumericGrid As String = ""

    ''' <summary>
    ''' These are public, so other code can assign them on an instance; each starts empty, or True
    ''' or False as shown.
    ''' </summary>
    Public PA01 As String = ""
    Public PItem As String = ""         ' 用來接 供應商代號(首頁)的IND
    Public PriByReceivedID As String = ""
    Public PrileByReceivedOK As Boolean = False

    Public PribolEdit As Boolean = True

    Private load_pic_x As Integer = 0

    ''' <summary>
    ''' InitializeComponent runs first so designer-created members exist before any other code uses
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
