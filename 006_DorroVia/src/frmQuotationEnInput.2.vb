' Holds the shared state of this form's partial class: flags, counters, data tables, string fields
' for connection and record values, and column-position constants, all of which other methods of
' the class read and set. The constructor builds the designer controls first, and the Dispose
' override releases the designer component container before handing off to the base form.
Partial Public Class frmQuotationEnInput
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項

    Private Y As Integer = 3
    Private END1 As Boolean = False 'True=已到結尾了!只能再一筆。False=一般情況
    Private mydt2 As New DataTable, mydt3 As New DataTable, mydt4 As New DataTable

    Private dtP As New DataTable
    Private dtS As New DataTable
    Private dtO As New DataTable
    Private intErr As Integer = 0
    Private intRight As Integer = 0
    '======== myDataFlag 資料來源
    '           dgvQueue = (1)
    '           dgvQueueNumberOnly = (3)
    Private myDataFlag As Short = 1
    Private bolLast As Boolean = False
    '=== 2010/01/26 資料來源改為只帶基本資料
    Dim sA As String = "" '來源db
    Dim sB As String = "" 'db宣告類型
    Dim sC As String = "" 'db IP
    Dim sD As String = "" 'db使用者
    Dim sE As String = "" 'db密碼
    Dim sF As String = "" 'db資料庫
    Dim sG As String = "" 'db port
    Dim sH As String = "" 'db使用的編碼
    Private sI As String = "" '訂購單號
    Dim sJ As String = "" 'query字串
    Dim sK As String = "" '自定義顯示在dgvCustOrder1 key的第1個值
    Dim sL As String = "" '自定義顯示在dgvData key的第2個值
    Private sM As String = "" '編號
    Dim sN As String = "" '傳票號
    Dim sO As String = "" '序號
    Dim sP As String = "" '客戶代碼
    Dim sQ As String = "" '客戶名稱
    Dim sR As String = "" '商品代碼
    Dim sS As String = "" '客戶名稱
    Dim sT As String = "" '商品名稱
    Dim sU As String = "" '數量
    Dim sV As String = "" '單價
    Dim sW As String = "" '釐元
    Dim sX As String = "" '釐元2
    Dim sY As String = "" '稅別
    Private sZ As String = "" '訂單類別
    Private sAA As String = ""
    '===================================
    Private MaxColMsgErr As String = ""
    '這個只是程式間傳遞是B[訊息單 ],C[開單],D[查詢]
    Private PPC61 As String = "B"   '用判斷B訊息單
    '======================================
    Private PrevResizeX As Long = 0
    Private PrevResizeY As Long = 0
    ''' <summary>
    ''' Each field holds a column position from 0 to 6, typed as Object. The dtp set puts quantity
    ''' at 5 and price at 6, while the dts set below reverses them, so the two sets cannot be
    ''' swapped.
    ''' </summary>
    Private dtp_DLp As Object = 0, dtp_編號 As Object = 1, dtp_序號 As Object = 2, dtp_商品代碼 As Object = 3, dtp_商品名稱 As Object = 4, dtp_商品數量 As Object = 5, dtp_商品單價 As Object = 6
    Private dts_DLp As Object = 0, dts_編號 As Object = 1, dts_序號 As Object = 2, dts_服務代碼 As Object = 3, dts_服務名稱 As Object = 4, dts_服務單價 As Object = 5, dts_服務數量 As Object = 6

    ''' <summary>
    ''' InitializeComponent must run before any control on the form is touched.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Owned components are released only on explicit disposal, not during finalization,
            ' and the step is skipped when the designer created no container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placing this in Finally ensures the base form still releases its handle even if
            ' disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
