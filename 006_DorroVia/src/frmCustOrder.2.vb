' Holds the per-instance state of the customer order form: public flags and an order number that
' outside code can read or set, DataTables and font collections shared by the class's other
' partial parts, plus the constructor and Dispose that build and release the designer components.
Imports System.Drawing.Text 'For 自訂字形
Imports EZInvoice

Partial Public Class frmCustOrder
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項

    Public myFromID As String = cFormNo '程式別 主表 子(1)(2)
    Public leDaBiCo_dg1 As Boolean = True '開啟choose
    Public leDaBiCo_dg2 As Boolean = True '開啟choose
    Dim leDBBiCo_dg2_Scroll As Boolean = True
    Public PriByCustOrderID As String = "" '客戶訂單FORM帶入單號
    Public PrileByCustOK As Boolean = False '客戶訂單單頭ok
    Public PribolEdit As Boolean = True '客戶訂單-帶入添加(過濾)
    Public PribolDel As Boolean = False '客戶訂單刪除
    ''' <summary>
    ''' Read once when the form instance is created, so later changes to Fun_Days.PuC21 are not seen
    ''' by this form.
    ''' </summary>
    Dim O_PUC21 As String = Fun_Days.PuC21 '成本
    Dim PrevResizeX As Long = 0
    Dim PrevResizeY As Long = 0

    Dim mydt1 As New DataTable '-101
    Dim mydt2 As New DataTable '可用額度
    Dim mydt3 As New DataTable '加總A02
    Dim mydt4 As New DataTable '加總'B01
    Dim mydtdiff As New DataTable '加總'差額
    Dim prPrintStr As String = "" '列印
    Dim myDataFlag As Short = 0 '開啟狀態
    Dim title1 As String = ""
    Dim mydtAllAR As New DataTable

    Dim tbx As New DataTable 'Etsy
    Dim tby As New DataTable
    Dim tbz As New DataTable '一般

    '格式化
    '自訂字形集合
    Friend c自訂字形集合 As New PrivateFontCollection
    '系統字形集合
    Friend c系統字形集合 As New InstalledFontCollection
    '判斷是否為鎖定檔案
    Dim c暫存資料夾 = My.Computer.FileSystem.SpecialDirectories.Temp
    Dim xdel As Boolean = False
    Dim load_pic_x As Integer = 0
    Dim dx_house As String = ""
    Dim dx_house_name As String = ""
    Dim PPC61 As String = "B" '99設定=ISBN11  29設定=ISBN13
    Dim leSeleLock As Boolean = False '選取鎖定不能動
    Dim od_del As Boolean = True
    Dim mydtill_Item_Edit As Boolean = False
    Dim mySaledtItem As New DataTable
    Dim myleHp As Boolean = False

    Dim edit_state1 As Boolean = False

    Public bol_del As Boolean = False '刪除帶出的單號
    Dim myA01indata As String = ""

    Dim my_autoadd As Boolean = False
    Dim my_whereTSQL As String = ""

    ''' <summary>
    ''' VB runs the field initializers above before this body, so every DataTable and font
    ''' collection already exists when InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if disposing the components
        ' throws.
        Try
            ' Managed components are released only on an explicit Dispose call (disposing is
            ' True), not on the finalizer path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
