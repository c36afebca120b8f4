' Holds the daily-sale form's constructor, its disposal logic and the form-level state it keeps
' between events: DataTables, selection and scroll flags, resize coordinates, helper forms, and
' strings for card-terminal responses. The constructor builds the designer controls, and Dispose
' releases them before the base form. Most fields are private, but several flags, strings and
' tables are Public, so other forms can read or set them.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Extension
Imports barcode
Imports MySharpZip.ZipUtility
Imports EZTsLogic.EmailMDL
Imports EZTDLL.clsSendMail_EZTDLL
Imports System.Drawing.Graphics
Imports System.Math
Imports DorroVia.EINV_EA

Imports System.Web.UI.WebControls
Imports System.Web

Imports System.Drawing.Drawing2D
Imports EZTsLogic.clsDSCUS
Imports EZTsLogic.clsUSER
Imports EZTsLogic.clsCOMPANY
Imports EZTsLogic.clsxxxITEM2
Imports EZTdwAES.MD5_class
Imports EZTDLL.clsGETsysDATE

Partial Public Class frmDailySale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' VB runs the field initializers, which create the DataTables and the frmDSPicBox and
    ''' frmNumeric instances, before this body calls InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if releasing the designer
        ' components throws.
        Try
            ' Components are released only on an explicit Dispose with disposing True, and only if
            ' the designer created any; otherwise only the base cleanup runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項

#Region "   變數宣告 "
#Region "  frmDailySale_Load   "
    '預設 1號點選"Ａ/R查詢下載"
    Dim leDaBiCo_dg1 As Boolean = True
    '預設點選"銷貨明細" 
    Dim leDaBiCo_dg2 As Boolean = True
    '預設不可往下滾動
    Dim leDBBiCo_dg2_Scroll As Boolean = True
    '1：後台儲存時，不可變更商品。 2：Home時，可選擇商品再加入銷貨單
    Public ctype1_count As String = "1"
    '用於跨表單之"現有庫存"顯示明細
    Public myFromID As String = "1014"
    '用於判斷視 窗 變更 大小 
    Private PrevResizeX As Long = 0
    Private PrevResizeY As Long = 0
    '存放 庫存資料表
    Dim mydt1 As New DataTable
    '存放 銷貨明細表 單筆資料選定後 顯示資料
    Dim mydt2 As New DataTable
    '存放 客戶資料表 單筆資料選定後 顯示資料
    Dim mydt3 As New DataTable
    '存放 付款記錄資料表 單筆資料選定後 顯示資料
    Dim mydt4 As New DataTable
    '存放 "差異數"資料表
    Dim mydtdiff As New DataTable
    '用於首頁資料顯示
    Dim mydtAR As New DataTable
    Dim mydt_折扣費用 As New DataTable
    '用於存放零式傳票打印
    Dim prPrintStr As String = ""
    'DataGridView資料來源
    Dim myDataFlag As Short = 0
    ' Main窗體名稱
    Dim title1 As String = ""
#End Region
#Region "variable"
    Private tbx As New DataTable
    Private tby As New DataTable
    Private tbz As New DataTable
    ''' <summary>
    ''' Fonts added at runtime, for example from files, are loaded here; the collection is separate
    ''' from the system fonts below.
    ''' </summary>
    Private c自訂字形集合 As New Drawing.Text.PrivateFontCollection
    ''' <summary>
    ''' This enumerates the fonts installed on the machine at the time the form is constructed.
    ''' </summary>
    Private c系統字形集合 As New Drawing.Text.InstalledFontCollection

    Private prtxtPhoto As String = ""
    ''' <summary>
    ''' With no As clause this field is typed Object, and it holds the current user's temp directory
    ''' path.
    ''' </summary>
    Private c暫存資料夾 = My.Computer.FileSystem.SpecialDirectories.Temp
    Public cardsn1 As Integer = 1
    Private PriByByDailySaleID As String = ""
    Private PriByByDailySaleItem As String = ""
    Private PrileByDailySaleOK As Boolean = False
    ''' <summary>
    ''' A single picture-box form is created with this form and reused for its whole lifetime rather
    ''' than created per use.
    ''' </summary>
    Private objPicBox As New frmDSPicBox
    Private bolDelR As Boolean = False
    '秒數
    Private load_pic_x As Integer = 0
    '開啟客戶
    Public open_cus As Boolean = False

#End Region
#Region " 定義 額外 資料表 "
    ''' <summary>
    ''' These tables are Public and created empty at construction, so callers outside this class can
    ''' fill or read them.
    ''' </summary>
    Public dtP As New DataTable
    Public dtS As New DataTable
    Public dtO As New DataTable
#End Region
    Private dx_house As String = ""
    Private dx_house_name As String = ""
    Private XYZ010_SHOWMSG As Boolean = True
#Region "   DataGridView1_Onclick   "
    Private Double_click_state As Integer = 0
#End Region
    Dim err_msg1 As String = ""
    Dim err_count1 As Integer = 0

    Dim lcd1 As String = ""
    Dim lcd2 As String = ""

    Dim PPC61 As String = "B"

    Public input_hw As String = ""
    ''' <summary>
    ''' One numeric-input form instance is created up front and shared by every use within this
    ''' form.
    ''' </summary>
    Dim Numeric1 As New frmNumeric

    Public open_p As Boolean = False
    Public open_c As Boolean = False
    ''' <summary>
    ''' The value of Fun_Days.PuC21 is copied once when the form is built; later changes to it are
    ''' not seen here unless the field is reassigned.
    ''' </summary>
    Public O_PUC21 As String = Fun_Days.PuC21
    Public TW_recode As String = ""
#Region " 信用卡變數宣告 "
    Dim Doorid As String = ""
    Dim ECRResponseCode As String = ""
    Dim CardNumber As String = ""
    Dim Reserve As String = ""
    Dim ApprovalNo As String = ""
    Dim ReferenceNo As String = ""
    Dim ReceiptNo As String = ""
    Dim CCARD_ERR As String = ""
    Dim CCARD_STR As String = ""
    Dim TransType As String = ""
    Dim HostID As String = ""
    Dim CardType As String = ""
    Dim TransAmount As String = ""
    Dim CCARD_COUNT As Integer = 0
#End Region
    Public month_x As Boolean = False
    Public month_sid0 As String = ""
    Public month_sid1 As String = ""
    Dim myA01inData As String = ""
    Dim myExcel As Boolean = False
    Public open_order As Boolean = False

    Public pay_text As String = ""
    Public pay_type As String = ""
    Public scan_data As String = ""

#End Region
End Class
