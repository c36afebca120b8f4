<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPayment
    Inherits System.Windows.Forms.Form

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

    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents myRS As System.Windows.Forms.BindingSource
    Friend WithEvents LabType As System.Windows.Forms.Label
    Friend WithEvents TxtItem As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorkerBKCk As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtC02 As System.Windows.Forms.TextBox
    Friend WithEvents cmdNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents CSelect As System.Windows.Forms.ToolStripButton
    Friend WithEvents Cquest As System.Windows.Forms.ToolStripButton
    Friend WithEvents Ccopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdZero As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrn As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdOD As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabEditEND As System.Windows.Forms.Label
    Friend WithEvents TxtC03 As System.Windows.Forms.TextBox
    Friend WithEvents LKC02 As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtA01 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ComboC04 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC18 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtC08 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtC01 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents G1A As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents G1D As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents C01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C03 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C04 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C05 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C07 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C07Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Linksummons As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelPAY1 As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdDS As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdInput As System.Windows.Forms.ToolStripButton
    Friend WithEvents CheckBoxPAY1 As System.Windows.Forms.CheckBox
    Friend WithEvents cmdPrn2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblC10 As System.Windows.Forms.Label
    Friend WithEvents TxtC10 As System.Windows.Forms.TextBox
    Friend WithEvents LabC19 As System.Windows.Forms.Label
    Friend WithEvents TxtC19 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lklC03 As System.Windows.Forms.LinkLabel

    Private PrevResizeX As Long = 0
    Private PrevResizeY As Long = 0
    Dim mydt1 As New DataTable
    Dim mydt2 As New DataTable
    Dim myDataFlag As Short = 0

    Dim mycnStr As String
    Public myFromID As String = "1022"

    Private Const ColAdd As Integer = 0
    Private Const ColDel As Integer = 1

    Private Const ColC01 As Integer = 2
    Private Const ColC02 As Integer = 3
    Private Const ColC03 As Integer = 4
    Private Const ColC04 As Integer = 5
    Private Const ColC05 As Integer = 6
    Private Const ColC07 As Integer = 7
    Private Const ColC07Name As Integer = 8

    Private prosum As Double = 0
    Private allsum As Double = 0

    Public PA01 As String = ""
    Public PriByReceivedID As String = ""
    Public PrileByReceivedOK As Boolean = False
    Public PribolEdit As Boolean = True
    Public pribolDEL As Boolean = False

    ' =============================================
    ' 新增這個 load_pic_x
    '載入基本資料用
    ' =============================================
    Dim load_pic_x As Integer = 0

    Dim myByReceivedIDIn As String = ""

    '20190617  託工人要將原本借貨單處理中延用
    '重要*******************************************************************
    '*選取後重新生成當日安心速遞單號。正式上線後  nav進銷存寫入時，可打入廠商編號並轉入原始來源編號
    '*進銷存單 託工人專用綁物流單程式不做更動
    Private my備註來源單號 As String = ""
    Private my備註來源類型 As String = ""
    Private my備註來源倉庫 As String = ""

    Private my備註來源_leNew_add As Boolean = False
    Private my備註來源_leNew_add_Close As Boolean = False
    Private my備註來源_re_addNo As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
