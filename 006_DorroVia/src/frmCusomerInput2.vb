' Declares a Windows Forms dialog that keeps the controls and the per-form state used to load
' customer records. Dispose releases the designer component container before it disposes the base
' form. The fields pair each record field with a column letter from A through AA, within an AZ
' limit, next to a target table name and two integer counters, intErr and intRight, that start at
' zero. The constructor builds the controls through InitializeComponent, so the WithEvents fields
' are filled only after that call returns.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCusomerInput2
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base form's Dispose still runs even if disposing the
        ' component container throws.
        Try
            ' A False value for disposing means the call comes from finalization, so managed
            ' components are left alone. The Nothing check covers a form that never created a
            ' component container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers declared with Handles attach to these controls once
    ''' InitializeComponent assigns them.
    ''' </summary>
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnIn As System.Windows.Forms.Button
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TL1 As System.Windows.Forms.Label
    Friend WithEvents lblErr As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblRt As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblCount2 As System.Windows.Forms.Label
    Friend WithEvents List2 As System.Windows.Forms.ListBox
    Friend WithEvents btnAgain As System.Windows.Forms.Button
    Friend WithEvents CheckOPEN As System.Windows.Forms.CheckBox
    Friend WithEvents TL2 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents panSet As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnset As System.Windows.Forms.Button
    Friend WithEvents ComboEmail As System.Windows.Forms.ComboBox
    Friend WithEvents ComboTel As System.Windows.Forms.ComboBox
    Friend WithEvents ComboPhone As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents ComboType As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxkind As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LinkLabOption As System.Windows.Forms.LinkLabel
    Friend WithEvents Ck1_自訂 As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel

    Dim Y As Integer = 3
    Dim X2 As String
    Dim strErr As String
    Dim END1 As Boolean = False
    Dim cPrnNum As String

    Const nMaxLine As Integer = 46

    ''' <summary>
    ''' Created once per form instance, so rows or columns added to it remain until they are
    ''' cleared.
    ''' </summary>
    Dim dtC As New DataTable
    ''' <summary>
    ''' Both counters start at zero for each new form and are not reset here.
    ''' </summary>
    Dim intErr As Integer = 0
    Dim intRight As Integer = 0

    Dim my_str_tbname As String = "TBA037" '會員資料
    Dim MaxCol As String = "AZ"
    ''' <summary>
    ''' Column letters run in order, one per field, from A for the first field to Z for the last
    ''' data field.
    ''' </summary>
    Dim Col_姓名中文 As String = "A"
    Dim Col_姓名英文 As String = "B"
    Dim Col_服務員 As String = "C"
    Dim Col_生日 As String = "D"
    Dim Col_性別 As String = "E"
    Dim Col_行動電話1 As String = "F"
    Dim Col_行動電話2 As String = "G"
    Dim Col_收件地郵遞區號 As String = "H"
    Dim Col_收件地址 As String = "I"
    Dim Col_Mail As String = "J"
    Dim Col_室內電話 As String = "K"
    Dim Col_備註 As String = "L"
    Dim COl_顧客代碼 As String = "M"
    Dim Col_傳真 As String = "N"
    Dim Col_統一編號 As String = "O"
    Dim Col_發票抬頭 As String = "P"
    Dim Col_身份証號 As String = "Q"
    Dim Col_聯絡地郵遞區號 As String = "R"
    Dim Col_聯絡地址 As String = "S"
    Dim Col_備註二 As String = "T"
    Dim Col_備註三 As String = "U"
    Dim Col_會員編號 As String = "V"
    Dim Col_貴賓編號 As String = "W"
    Dim Col_儲值號碼 As String = "X"
    Dim Col_身份類別 As String = "Y"
    Dim Col_圖片路徑 As String = "Z"
    ''' <summary>
    ''' The error-message column sits at AA, directly after the last data column Z and still inside
    ''' the MaxCol limit of AZ.
    ''' </summary>
    Dim Col_errormsg As String = "AA"

    ''' <summary>
    ''' InitializeComponent must run first so the controls exist before any other code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
