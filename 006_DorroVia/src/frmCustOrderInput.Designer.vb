Partial Class frmCustOrderInput
    Inherits System.Windows.Forms.Form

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
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Private Y As Integer = 3
    Private END1 As Boolean = False

    Dim mydt2 As New DataTable
    Dim mydt3 As New DataTable
    Dim mydt4 As New DataTable
    Dim dtP As New DataTable          '商品
    Dim dtS As New DataTable          '服務
    Dim dtO As New DataTable
    Dim intErr As Integer = 0
    Dim intRight As Integer = 0
    Dim myDataFlag As Short = 1
    Dim bolLast As Boolean = False
    Dim sA As String = "", sB As String = "", sC As String = "", sD As String = "", sE As String = "", sF As String = "", sG As String = "", sH As String = "", sI As String = "", sJ As String = "", sK As String = "", sL As String = "", sM As String = "", sN As String = "", sO As String = "", sP As String = "", sQ As String = "", sR As String = "", sS As String = "", sT As String = "", sU As String = "", sV As String = "", sW As String = "", sX As String = "", sY As String = "", sZ As String = "", sAA As String = ""
    Dim MaxColMsgErr As String = ""

    Dim xA As String = "", xB As String = "", xC As String = "", xD As String = "", xE As String = "", xF As String = "", xID As String = ""
    Dim mylexID As Boolean = False

    Dim CheckBox4_b As Boolean = False

    Dim PrevResizeX As Long = 0, PrevResizeY As Long = 0
    Dim dtp_DLp As Object = 0, dtp_編號 As Object = 1, dtp_序號 As Object = 2, dtp_商品代碼 As Object = 3, dtp_商品名稱 As Object = 4, dtp_商品數量 As Object = 5, dtp_商品單價 As Object = 6, dtp_商品折扣 As Object = 7
    Dim dts_DLp As Object = 0, dts_編號 As Object = 1, dts_序號 As Object = 2, dts_服務代碼 As Object = 3, dts_服務名稱 As Object = 4, dts_服務單價 As Object = 5, dts_服務數量 As Object = 6, dts_服務折扣 As Object = 7

End Class
