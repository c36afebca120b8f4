' Declares part of a Windows Forms form: its constructor, which builds the designer-created
' controls through InitializeComponent, its disposal of the component container, and a set of
' class-level fields holding tables, flags and counters. The public fields, such as the data
' tables and index values, can be read and set from outside the form. The two child form instances
' are created with each instance of this form, before the constructor body runs.
Imports System.Data
Imports EZTDLL
Imports System.Net.Mail
Imports EZInvoice
Imports MessagingToolkit.QRCode.Codec
Imports ShopeeSDK.cls
Imports ShopeeSDK.dto.shop
Imports EZTSlogic
Imports EINV.SDK
Imports System.Drawing.ColorConverter
Imports EZRpWork
Imports System.Math
Imports System.Threading


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmItemMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, because it is what creates
    ''' and wires the controls declared below.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form still releases its own resources even if
        ' disposing the component container throws.
        Try
            ' The components are released only on an explicit dispose call with a created
            ' container; a call with disposing False skips them.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxOD As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LinkLabDG1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabDG3 As System.Windows.Forms.LinkLabel
    Friend WithEvents D1ck_1 As System.Windows.Forms.TextBox
    Friend WithEvents D3ck_1 As System.Windows.Forms.TextBox

    Private PrevResizeX As Long = 0
    Private PrevResizeY As Long = 0
    Private myDataFlag As Short = 0
    Private mycnStr As String
    Private ofd As OpenFileDialog

    Public tb1 As New DataTable
    Public xi As Integer = 0

    Private lRetFlag As String

    Public mydt_all As New DataTable
    Public mydt_all_2 As New DataTable
    Public mydt_all_3 As New DataTable
    Public mydt_all_4 As New DataTable
    Private mydt_all_D As New DataTable


    Private mydt As New DataTable
    Private mydt2 As New DataTable

    Const ColImage As Integer = 0


    Public P1 As Integer

    Public pubA01 As String

    Private myFromID As String = "1072" '縮圖程式傳遞-user

    Private load_pic_x As Integer = 0
    Private bolRP3dBind As Boolean = True
    Private bolRP2dBind As Boolean = True
    Private bolRP1dBind As Boolean = True
    Private allsale1 As Double

    Private douTotalS As Double = 0
    Private qry1 As Boolean = False

    ''' <summary>
    ''' Starts as Nothing, so any code that reads it must check for Nothing before indexing.
    ''' </summary>
    Public aRets As String() = Nothing
    Public mouse_flg As Boolean = False
    Public main_index As Integer = 0
    Public reload1 As Boolean = False
    Public all_hw As Boolean = True
    ''' <summary>
    ''' Both forms are constructed with every instance of this form, not on demand, so they exist
    ''' for the form's whole lifetime.
    ''' </summary>
    Dim frmItemWH_a As New frmItemWHALL
    Dim frmSaleOff2_a As New frmSaleOff2
    Dim datetype As String = ""
    Dim now_hw As String = ""


End Class
