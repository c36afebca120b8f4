' Holds the customer form's shared state fields, a constructor that builds the designer controls,
' and a Dispose override that releases the designer component container before the base form
' cleans up.
Imports System.ComponentModel

Partial Public Class frmCusomer
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項

    Private PrevResizeX As Long = 0
    Private PrevResizeY As Long = 0
    Private mydt As New DataTable
    Private mydtdiff As New DataTable
    Private myDataFlag As Int16 = 0
    Private mycnStr As String = "" '连接数据库字符串
    Private myShowFlag As Int16 = 0   '=0全部  1部分
    Public myFromID As String = "1009"
    Public flgxxx As Integer = 0
    Private AA03Name As String = Fun_frmAuto.fw("存檔中..........")
    Public BOOLSHOW4 As Boolean = False
    Public bolOpenAdd As Boolean = False '是否打開vip新增
    Public bolGhelp As Boolean = False '是否開啟輔助查詢
    Private sType As String = ""
    Public sale_text As String = ""
    Dim mygHelpShowA01 As String = ""
    Dim mygHelpShowType As String = ""

    ''' <summary>
    ''' InitializeComponent has to run here first, before any code touches the form's controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form still releases its resources even when disposing
            ' the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
