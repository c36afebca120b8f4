' Sets up an invoice form, disposes it, and declares the state it keeps. The constructor builds
' the controls through InitializeComponent. Dispose releases the designer's component container
' before the base form cleans up. The fields hold this state: data tables, card-swipe results,
' sales and customer identifiers, print fonts, carrier details and yes/no flags.
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports dwAES
Imports EzTooL.MagReader
Imports EZTDBA
Imports System.Drawing.Printing
Imports MySharpZip

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDSInvoice
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The components container is disposed only on an explicit dispose, not during
            ' finalization, and only if the designer created it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so that base form cleanup still runs if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項

    ''EDC白金卡--開始
    '-----呼叫DLL (EZTDBA.DLL)變數
    Private mydt As New DataTable
    Private mydt1 As New DataTable
    Private mydt2 As New DataTable
    Dim myDataFlag As String
    Dim myStr As String
    '-----步驟一 刷卡流程
    Dim lReturn As Boolean = False
    Dim aRets() As String = Nothing
    Dim cBySuppID As String = ""

    '銷售單號
    Private str銷售單號 As String
    Private str客編 As String
    Private str備註 As String
    ''EDC白金卡--結束

    Dim formx As Form


    ''' <summary>
    ''' Column index constants run from 0 to 9 in order, so Col單價 is index 9.
    ''' </summary>
    Const ColA01 = 0
    Const ColC01 = 1
    Const ColC02 = 2
    Const ColC03 = 3
    Const ColC04 = 4
    Const ColC05 = 5
    Const Colfree = 6
    Const ColC13 = 7
    Const ColA03 = 8
    '增加金額欄位
    Const Col單價 = 9
    Dim fang1 As String

    Dim ShowC17 As Boolean

    '列印麵包屑字串
    Dim prPrintStr As String = ""

    '發票表頭及表尾印出相關資訊
    Dim mainFont, mainFont1, mainFont2 As Font
    Dim tbx As New DataTable
    Dim tby As New DataTable
    Dim tbz As New DataTable


    '處理二聯處理表單
    Dim GY As Boolean = False

    'double 轉 string抓小數位防呆處理
    Dim douSMoney As Double = 0

    Dim InvoName As String
    '是否為POS機提示通知
    Dim bPOS As Boolean = False

    Dim mygHelpForm As String = ""

    '記錄載具類別
    Dim my載具分類 As String = ""
    '記錄載具代號 
    Dim my載具numeric As String = ""

    '記錄正本發票能否 刪除清空
    Dim myprn_正本_銷售刪除權 As Boolean = True

    Dim my無銷售功能開啟 As Boolean = False
    Dim my無銷售開立成功 As Boolean = False

End Class
