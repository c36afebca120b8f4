' Holds the lease form's per-instance state: public fields a caller can set, private flags, and
' DataTables and font collections created with each form, plus the constructor and the Dispose
' override that frees designer components.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Partial Public Class frmLease
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項

    Public myFromID As String = "1106"
    '下列資料由叫用程式傳進來
    '(1)訂單單號=P_PS06   
    Public PriByCustOrderID As String = ""
    Public PrileByCustOK As Boolean = False '檢查客戶訂貨單是否上傳
    Public PribolEdit As Boolean = True
    Public PribolDel As Boolean = False
    ''' <summary>
    ''' Field initializers run when the form is constructed, so this holds the value Fun_Days.PuC21
    ''' had at that moment, not later changes.
    ''' </summary>
    Dim O_PUC21 As String = Fun_Days.PuC21
    Dim PrevResizeX As Int64 = 0
    Dim PrevResizeY As Int64 = 0
    Dim mydt1 As New DataTable, mydt2 As New DataTable, mydt3 As New DataTable, mydt4 As New DataTable, mydtdiff As New DataTable
    Dim prPrintStr As String = ""
    Dim myDataFlag As Int16 = 0
    Dim title1 As String = ""
    Dim mydtAllAR As New DataTable
    Dim tbx As New DataTable
    Dim tby As New DataTable
    Dim tbz As New DataTable

    ''' <summary>
    ''' The private collection starts empty and is owned by this form, while the installed
    ''' collection lists the machine's fonts.
    ''' </summary>
    Dim c自訂字形集合 As New System.Drawing.Text.PrivateFontCollection
    Dim c系統字形集合 As New System.Drawing.Text.InstalledFontCollection
    Dim c暫存資料夾 As Object = My.Computer.FileSystem.SpecialDirectories.Temp
    Dim xdel As Boolean = False
    Dim load_pic_x As Int32 = 0
    Dim dx_house As String = "", dx_house_name As String = ""
    Dim PPC61 As String = "B"
    Dim leSeleLock As Boolean = False
    Dim od_del As Boolean = True
    Dim mydtill_Item_Edit As Boolean = False
    Dim mySaledtItem As New DataTable
    Dim myleHp As Boolean = False
    Dim edit_state1 As Boolean = False '狀態1 允許修改或刪除
    Public bol_del As Boolean = False
    Dim myA01indata As String = ""
    Dim my_autoadd As Boolean = False
    Dim my_whereTSQL As String = ""

    ''' <summary>
    ''' Field initializers have already run when InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
