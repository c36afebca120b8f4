' Holds the field state of a Windows Forms order form: public flags and an ID string, DataTables,
' font collections and a temp-folder path, all created with the instance; the constructor builds
' the designer controls and Dispose releases them.
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports zxing
Imports EzTooL.SDK
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Data
Imports System.Drawing.Imaging
Imports EzTooL.SDK.Models
Imports EzTooL.mobile
Imports EzTooL.Json
Imports EINV.SDK
Imports EzTooL.BL

Partial Public Class frmCustOrderDelete
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項

    Public myFromID As String = "1043"
    ''' <summary>
    ''' Public, so a caller can set these before showing the form; they start empty and False.
    ''' </summary>
    Public PriByCustOrderID As String = ""
    Public PrileByCustOK As Boolean = False

    Public PribolEdit As Boolean = True
    Public PribolDel As Boolean = False


    Private PrevResizeX As Long = 0
    Private PrevResizeY As Long = 0
    '建立 DataTable 及欄位 
    Dim mydt1 As New DataTable
    Dim mydt2 As New DataTable
    Dim mydt3 As New DataTable
    Dim mydt4 As New DataTable
    Dim mydtdiff As New DataTable
    Dim prPrintStr As String = ""
    Dim myDataFlag As Short = 0
    Dim title1 As String = ""
    Dim mydtAllAR As New DataTable

    Dim tbx As New DataTable
    Dim tby As New DataTable
    Dim tbz As New DataTable

    '宣告自訂字形集合與系統字形集合
    Private c自訂字形集合 As New PrivateFontCollection()
    ''' <summary>
    ''' The private collection holds only fonts added at run time; the installed one enumerates
    ''' fonts already on the system.
    ''' </summary>
    Private c系統字形集合 As New InstalledFontCollection()
    ''' <summary>
    ''' Resolved once per instance to the user's temp directory path.
    ''' </summary>
    Private c暫存資料夾 As Object = My.Computer.FileSystem.SpecialDirectories.Temp
    Dim xdel As Boolean = False
    Dim load_pic_x As Integer = 0
    Dim dx_house As String = ""
    Dim dx_house_name As String = ""
    Dim PPC61 As String = "B"
    Dim leSeleLock As Boolean = False
    Dim od_del As Boolean = True
    Dim mydtill_Item_Edit As Boolean = False
    Dim mySaledtItem As New DataTable
    Dim myleHp As Boolean = False
    Dim edit_state1 As Boolean = False
    Public bol_del As Boolean = False


    Dim myA01indata As String = ""
    Dim my_autoadd As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base form dispose even if releasing the components throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
