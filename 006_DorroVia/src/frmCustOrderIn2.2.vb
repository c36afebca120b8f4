' Declares the instance state of a Windows Forms form, along with its construction and disposal.
' Field initializers run when an instance is created, before the constructor body calls
' InitializeComponent. So every DataTable and StringBuilder here already exists by the time the
' designer-built controls do.
Imports EzTooL.clsApi
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text
Imports EzTooL.clsPublicPrice
Imports System.Drawing.Text
Imports EzTooL.clsComboBoxValue
Imports EzTooL.clsIniFile

Partial Public Class frmCustOrderIn2
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項

    Dim PrevResizeX As Long = 0
    Dim PrevResizeY As Long = 0
    Dim prPrintStr As String = ""
    Dim lReturn As Boolean = False

    ''' <summary>
    ''' Created empty with the form, so other members can add rows or columns without first checking
    ''' for Nothing.
    ''' </summary>
    Dim mydt As New DataTable
    Dim mydt2 As New DataTable
    Dim mydt3 As New DataTable
    Dim mydt4 As New DataTable
    Dim myTBB005 As New DataTable
    ''' <summary>
    ''' Public and preset to "1043"; a caller may overwrite it after construction.
    ''' </summary>
    Public myFromID As String = "1043"


    Dim leLoadOK As Boolean = False

    Dim order_del As Boolean = True

    Dim sbGrid1Hand As New StringBuilder
    Dim sbGrid1Hand_addCol As New StringBuilder
    Dim sbGrid1Hand_Table As New StringBuilder

    Dim tbx As New DataTable
    Dim tby As New DataTable
    Dim tbz As New DataTable
    Dim strOrderA01 As String = ""

    '宣告自訂字形集合
    Dim c自訂字形集合 As New System.Drawing.Text.PrivateFontCollection
    Dim c系統字形集合 As New System.Drawing.Text.InstalledFontCollection
    ''' <summary>
    ''' Typed Object but holds the temporary-folder path string, read once when the form is
    ''' instantiated.
    ''' </summary>
    Dim c暫存資料夾 As Object = My.Computer.FileSystem.SpecialDirectories.Temp
    Dim bolBar As Boolean = False
    Dim myWhID As String = ""
    Dim myFlag As String = ""
    Dim myBgDate As String = ""
    Dim myEdDate As String = ""
    Dim myckDate As Boolean = True
    Dim mytxtKW As String = ""
    Dim grid_index As Integer = 0
    Dim grid_order_no As String = ""

    Public SN1 As String = ""
    Public SN1X As String = ""
    Public CC45X As String = "" 'sn=33 賣場
    Public mylkSortTag As String = ""
    Public myComboBoxSNValue As String = ""
    ''' <summary>
    ''' Starts at -1, below any zero-based index.
    ''' </summary>
    Public Bold_index As Integer = -1
    Public CC63XX As String = ""
    Public CC52X As String = ""
    Public CC44X As String = "" 'sn=36 購買人
    Public CC61X As String = "" '銷售通路
    Public combovalue_Ck_物流單號_space As String = ""

    Dim edit_x As Boolean = False

    Dim my_save_dayL As String = ""
    Dim my_save_dayR As String = ""
    Dim le出貨更新 As Boolean = False

    Dim myle_auto_upgd列印數 As Boolean = False
    Dim mymsg_一次筆數 As String = "最大筆數"

    Dim my_呼叫來源 As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The component container is disposed only on explicit disposal; when disposing is
            ' False it is left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form's disposal still runs even if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
