' Holds the per-instance state of a sales form and its creation and teardown. Field initializers
' run before the constructor body, so the data tables, helper forms and flag, text and card-reply
' fields all exist before InitializeComponent builds the controls. Later event code in the class
' reads and writes these fields. Dispose releases the designer's component container and then
' always hands off to the base form.
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Management
Imports System.Xml.Serialization

Partial Public Class frmDailySalePOSEZ
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項

    Dim leDaBiCo_dg2 As Boolean = True
    Dim PrevResizeX As Int64 = 0
    Dim PrevResizeY As Int64 = 0

    ''' <summary>
    ''' Each table starts empty, with no columns, and belongs only to this form instance.
    ''' </summary>
    Dim mydt1 As DataTable = New DataTable
    Dim mydt2 As DataTable = New DataTable
    Dim mydt3 As DataTable = New DataTable
    Dim mydt4 As DataTable = New DataTable
    Dim mydtAR As DataTable = New DataTable
    Dim mydt_折扣費用 As DataTable = New DataTable

    Private myDataFlag As Int16 = 0 ' 0:單頭 1:單身
    Public TW_recode As String = ""
    Private GP員工碼 As String = ""
    Private GP員工姓名 As String = ""
    ''' <summary>
    ''' Every helper form is created once, when this form is constructed, and is reused for its
    ''' lifetime. The three frmDailySaleSaleCode2 fields are separate instances, so state held in
    ''' one is not seen by the others.
    ''' </summary>
    Private frmtwoscreen1 As New frmtwoscreen
    Private prnPOSset1 As New prnPOSset
    Private keyboard1 As New frmkeyboard
    Private Numeric1 As New frmNumeric
    Private MsgBox1 As New frmMsgBox
    Private PosEmp1 As New frmPosEmp
    Private DailySaleSaleCode21 As New frmDailySaleSaleCode2
    Private DailySaleSaleCode21_GP As New frmDailySaleSaleCode2
    Private DailySaleSaleCode22 As New frmDailySaleSaleCode2
    Private DailySaleSaleCode11 As New frmDailySaleSaleCode1

    Private objPicBox As New frmDSPicBox
    Private prtxtPhoto As String = ""
    Public cardsn1 As Integer = 1
    Private douStoreM As Double = 0


    Private PosPs As New frmPosCodePs
    Private tbx As New DataTable
    Private tby As New DataTable
    Private tbz As New DataTable

    Private prPrintStr As String = ""

    Private c自訂字形集合 As New System.Drawing.Text.PrivateFontCollection
    Private c系統字形集合 As New System.Drawing.Text.InstalledFontCollection
    ''' <summary>
    ''' This is typed Object but is given the temp folder path, read once at construction.
    ''' </summary>
    Private c暫存資料夾 As Object = My.Computer.FileSystem.SpecialDirectories.Temp

    Public Pos_mode As String = "A"
    Private gy1 As Integer = 0

    Private myFromID As String = "1062"
    Public MSG2_flg As Integer = 0
    Private my_手機載具碼 As String = ""
    Private dx_house As String = ""
    Private dx_house_name As String = ""
    Private tr_money As String = "0"

    Private lcd1 As String = ""
    Private lcd2 As String = ""
    Private PPC61 As String = "B"

    Private addw1 As Boolean = False
    Public open_p As Boolean = False
    Public open_c As Boolean = False
    Public leopen_cus As Boolean = False

    ''' <summary>
    ''' This takes PuC21's value at construction. Later changes to PuC21 are not seen here.
    ''' </summary>
    Public O_PUC21 As String = PuC21

    ''' <summary>
    ''' These text fields start empty and the count starts at zero.
    ''' </summary>
    Private ECRResponseCode As String = ""
    Private CardNumber As String = ""
    Private Reserve As String = ""
    Private ApprovalNo As String = ""
    Private ReferenceNo As String = ""
    Private ReceiptNo As String = ""
    Private CCARD_ERR As String = ""
    Private CCARD_STR As String = ""
    Private TransType As String = ""
    Private HostID As String = ""
    Private CardType As String = ""
    Private TransAmount As String = ""
    Private CCARD_COUNT As Integer = 0

    Private Doorid As String = ""

    Private scan_data As String = ""

    Private leOpen折扣 As Boolean = True
    Public pu_lu As String = ""
    Public pay_text As String = ""

    Public ctype1 As String = "A"
    Public ctype1_count As String = "1"

    ''' <summary>
    ''' This must run so that the designer's controls exist before any event handler uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block runs the base Dispose even if disposing the components throws.
        Try
            ' On the finalizer path (disposing False), the managed components are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
