' Partial Windows Forms form class that frees its designer component container on disposal,
' declares a set of label controls bound through WithEvents, and keeps per-instance state: data
' tables, flags, counters and strings. Field initialisers run before the constructor body, so
' every table and default exists before InitializeComponent is called.
Option Strict Off
Imports VB = Microsoft.VisualBasic
Imports System.IO.Ports
Imports System.Data.OleDb
Imports MySharpZip.Zip.ZipEntry
Imports MySharpZip.Zip.ZipOutputStream
Imports System.Data.Common
Imports System.Data.SqlClient
Imports EzTooL.clsDataGridComboBoxMapper
Imports EZTSlogic
Imports EZTDLL
Imports EzTooL.frmPicItemMain


Imports System.ComponentModel
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Data
Imports System.Threading
Imports Ionic.Zip
Imports EzTooL.PJUut
Imports System.Web

Imports EzTooL.frmSupMain
Imports EzTooL.type_change
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Imports NPOI.HSSF.UserModel
Imports Ionic.Zlib
Imports zxing.qrcode.decoder
Imports JalraVik
Imports SyvoVio
Imports System.Net.Sockets



<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmStoreMain
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even when disposing the component container
        ' throws.
        Try
            ' When disposing is False the call comes from finalisation, so managed components are
            ' left alone; components can also be Nothing if the form never created any.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label21 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents lblC5 As Label
    Friend WithEvents lblC4 As Label
    Friend WithEvents lblC3 As Label
    Friend WithEvents lblC2 As Label
    Friend WithEvents lblC1 As Label
    Friend WithEvents lblC3_1 As Label
    Friend WithEvents lblC2_1 As Label
    Friend WithEvents lblC1_1 As Label
    Friend WithEvents Label8 As Label

    ''' <summary>
    ''' Both start at 0 and are typed Long.
    ''' </summary>
    Private PrevResizeX As Long = 0
    Private PrevResizeY As Long = 0
    Private myDataFlag As Short = 0
    Private mycnStr As String
    Private ofd As OpenFileDialog
    ''' <summary>
    ''' Created empty at construction, so outside readers get an empty table rather than Nothing
    ''' unless it is reassigned.
    ''' </summary>
    Public tb1 As DataTable = New DataTable
    Public xi As Integer = 0
    Private lRetFlag As String
    Dim mydt1 As New DataTable
    Dim mydt2 As New DataTable
    Dim mydt3_Item As New DataTable
    Dim mydt3_Type As New DataTable
    Const ColImage As Integer = 0
    Public P1 As Integer
    Public pubA01 As String
    Dim myFromID As String = "1072"
    Dim load_pic_x As Integer = 0
    Dim bolRP3dBind As Boolean = True
    Dim bolRP2dBind As Boolean = True
    Dim bolRP1dBind As Boolean = True
    Dim allsale1 As Double
    Dim douTotalS As Double = 0
    Dim qry1 As Boolean = False
    ''' <summary>
    ''' Starts as Nothing rather than an empty array, so code must check it before taking its length
    ''' or indexing it.
    ''' </summary>
    Public aRets() As String = Nothing
    Public mouse_flg As Boolean = False
    Public main_index As Integer = 0
    Public reload1 As Boolean = False

    Public all_hw As Boolean = True
    Dim datetype As String = ""
    Dim now_hw As String = ""

    ''' <summary>
    ''' All control setup is left to InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
