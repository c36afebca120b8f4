' Partial form class holding the form's shared state: data tables, counters, flags, twenty-six
' string slots, previous-size values and two groups of zero-based column positions. The
' constructor builds the designer controls, and Dispose releases the designer's component
' container before the base form disposes itself.
Partial Public Class frmQuotationInput
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項

    Dim Y As Integer = 3
    Dim END1 As Boolean = False
    ''' <summary>
    ''' Each table is created with the form instance, so these fields are not Nothing unless
    ''' reassigned.
    ''' </summary>
    Dim mydt2 As New DataTable
    Dim mydt3 As New DataTable
    Dim mydt4 As New DataTable
    Dim dtP As New DataTable
    Dim dtS As New DataTable
    Dim dtO As New DataTable
    Dim intErr As Integer = 0
    Dim intRight As Integer = 0
    Dim myDataFlag As Short = 1
    Dim bolLast As Boolean = False

    Dim sA As String = ""
    Dim sB As String = ""
    Dim sC As String = ""
    Dim sD As String = ""
    Dim sE As String = ""
    Dim sF As String = ""
    Dim sG As String = ""
    Dim sH As String = ""
    Dim sI As String = ""
    Dim sJ As String = ""
    Dim sK As String = ""
    Dim sL As String = ""
    Dim sM As String = ""
    Dim sN As String = ""
    Dim sO As String = ""
    Dim sP As String = ""
    Dim sQ As String = ""
    Dim sR As String = ""
    Dim sS As String = ""
    Dim sT As String = ""
    Dim sU As String = ""
    Dim sV As String = ""
    Dim sW As String = ""
    Dim sX As String = ""
    Dim sY As String = ""
    Dim sZ As String = ""

    Dim MaxColMsgErr As String = ""
    Dim PrevResizeX As Long = 0 'prev size of the form
    Dim PrevResizeY As Long = 0 'prev size of the form

    ''' <summary>
    ''' These positions are untyped, so their type follows the Option Infer setting; the groups
    ''' share 0 to 2, but dtp_商品數量 is 5 and dtp_商品單價 is 6, while dts_服務單價 is 5 and dts_服務數量 is 6.
    ''' </summary>
    Dim dtp_DLp = 0
    Dim dtp_編號 = 1
    Dim dtp_序號 = 2
    Dim dtp_商品代碼 = 3
    Dim dtp_商品名稱 = 4
    Dim dtp_商品數量 = 5
    Dim dtp_商品單價 = 6
    Dim dts_DLp = 0
    Dim dts_編號 = 1
    Dim dts_序號 = 2
    Dim dts_服務代碼 = 3
    Dim dts_服務名稱 = 4
    Dim dts_服務單價 = 5
    Dim dts_服務數量 = 6

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes MyBase.Dispose run even when components.Dispose throws.
        Try
            ' disposing is False on the finalizer path, where managed components must not be
            ' touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
