' Declares the POS daily-sale form's controls and its private and shared state. It also handles
' disposal and construction. Field initializers create the DataTables, the message box form and
' the two companion forms whenever an instance is built, before the constructor body runs. The
' constructor then calls InitializeComponent to create and lay out the controls. Dispose releases
' the components container before the base form cleans up.
Imports MessagingToolkit.QRCode
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Helper
Imports System.Management

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDailySalePOSEZOpen
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the container throws.
        Try
            ' The container is released only on an explicit Dispose (disposing True), and only if
            ' a container was created.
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
    ''' WithEvents lets Handles clauses bind these controls' events once InitializeComponent assigns
    ''' them; Friend exposes them to other code in the assembly.
    ''' </summary>
    Friend WithEvents b06 As System.Windows.Forms.Button
    Friend WithEvents btnAPd As System.Windows.Forms.Button
    Friend WithEvents b07 As System.Windows.Forms.Button
    Friend WithEvents b08 As System.Windows.Forms.Button
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents 原始銷售單據ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 教學ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents a021 As System.Windows.Forms.Button
    Friend WithEvents a022 As System.Windows.Forms.Button
    Friend WithEvents a023 As System.Windows.Forms.Button
    Friend WithEvents a024 As System.Windows.Forms.Button
    Friend WithEvents a025 As System.Windows.Forms.Button
    Friend WithEvents Labelarea As System.Windows.Forms.Label
    ''' <summary>
    ''' Timer events fire on the UI thread, so their handlers can touch these controls directly.
    ''' </summary>
    Friend WithEvents TimerCH As System.Windows.Forms.Timer
    Friend WithEvents 打單ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 換位ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 拆位ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 併位ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 保留ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 消費時間限制ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 提醒ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LabelEmpLoad As System.Windows.Forms.Label
    Friend WithEvents panOut As System.Windows.Forms.Panel
    Friend WithEvents TxtBackDay As System.Windows.Forms.TextBox
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents Timercard As System.Windows.Forms.Timer
    Friend WithEvents 計時收費ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 銷退單據ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 其他收入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 報表StripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabLoadmsg As System.Windows.Forms.Label
    Friend WithEvents 交接班ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 店取ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Both start at zero and are Long, not Integer.
    ''' </summary>
    Private PrevResizeX As Long = 0
    Private PrevResizeY As Long = 0

    ''' <summary>
    ''' Set to empty strings so string operations on them never meet Nothing.
    ''' </summary>
    Private GP員工碼 As String = ""
    Private GP員工姓名 As String = ""

    Private MeCaption As String
    ''' <summary>
    ''' Each form instance gets its own message box form, created together with the form.
    ''' </summary>
    Private MsgBox1 As New frmMsgBox
    ''' <summary>
    ''' Public and created empty, so outside code can read, fill or replace these tables without a
    ''' null check.
    ''' </summary>
    Public tbx As New DataTable
    Public tb As New DataTable
    Public tbD As New DataTable
    Public tbclass As New DataTable

    Private pub1 As New Pub
    Private t1 As New DataTable
    Private t2 As New DataTable

    ''' <summary>
    ''' Both companion forms are constructed with this form, one new instance of each per instance
    ''' of this form.
    ''' </summary>
    Public frmDailySalePOSEZ1 As New frmDailySalePOSEZ
    Public frmtwoscreen1 As New frmtwoscreen

    ''' <summary>
    ''' Start at False and zero.
    ''' </summary>
    Private showmsg As Boolean = False
    Private IntTimer6X As Integer = 0

    ''' <summary>
    ''' Field initializers have already run, so InitializeComponent can rely on the tables and forms
    ''' above existing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
