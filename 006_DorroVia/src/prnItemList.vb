' Holds the form's controls, the columns of its data grid, and the form-level state that the
' form's other code reads and updates: counters, selection values, column indexes and run flags.
' The constructor calls InitializeComponent, and the Dispose override releases the component
' container before handing off to the base form. The Imports line lets code in this class use the
' members of EZTDLL.srvtools without qualifying them.
Imports EZTDLL.srvtools

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class prnItemList
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, any handler written with a Handles clause for
    ''' one of them is attached when that field is assigned, and detached if the field is set to
    ''' another control.
    ''' </summary>
    Friend WithEvents CheckLine As System.Windows.Forms.CheckBox
    Friend WithEvents TxtItem As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtDay As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ComboStore As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents TL As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents rb庫存 As System.Windows.Forms.RadioButton
    Friend WithEvents rb成本 As System.Windows.Forms.RadioButton
    Friend WithEvents rb廠商 As System.Windows.Forms.RadioButton
    Friend WithEvents LabWarehouse As System.Windows.Forms.Label
    Friend WithEvents ComboWarehouse As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents LabelCOST As System.Windows.Forms.Label
    Friend WithEvents rbinout As System.Windows.Forms.RadioButton
    Friend WithEvents LKItem As System.Windows.Forms.LinkLabel
    Friend WithEvents lblPrice As System.Windows.Forms.Label
    Friend WithEvents rb備貨 As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboSales As System.Windows.Forms.ComboBox
    Friend WithEvents LKB1 As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtC30 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSMonth As System.Windows.Forms.Label
    Friend WithEvents lblEMonth As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Labelps1 As System.Windows.Forms.Label
    Friend WithEvents Labelps2 As System.Windows.Forms.Label
    Friend WithEvents txtDay1 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents LabelMEMO1 As System.Windows.Forms.Label
    Friend WithEvents lblimg As System.Windows.Forms.Label
    Friend WithEvents LKS As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelC06 As System.Windows.Forms.Label
    Friend WithEvents LabelC09 As System.Windows.Forms.Label
    Friend WithEvents LabelC04 As System.Windows.Forms.Label
    Friend WithEvents Linkbly As System.Windows.Forms.LinkLabel
    Friend WithEvents ComboInvWHType As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' These are the grid's columns, a mix of text and button columns; clicking a cell in a button
    ''' column raises the grid's cell content click event rather than an event on the column.
    ''' </summary>
    Friend WithEvents A01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents A01N As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SNum As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents C01 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents C03 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents C04 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents A01Item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tf_inQy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tf_outQy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Whoby As System.Windows.Forms.DataGridViewTextBoxColumn

    Dim cPrnNum As String
    Dim nMaxLine As Integer = 54
    ''' <summary>
    ''' With no As clause, a class-level field is typed Object, so this holds a boxed True and
    ''' comparisons on it are resolved at run time.
    ''' </summary>
    Dim bolTLCler = True    '密集模式

    Dim prWhID As String
    Dim strDate As String
    Dim strTime As String
    Dim pubSelect As String = "0"

    ''' <summary>
    ''' Field initializers run when the form is constructed and before InitializeComponent, so each
    ''' instance of this form creates its own frmItemWHALL.
    ''' </summary>
    Dim frmItemWH_a As New frmItemWHALL
    Dim my組裝WH As String = ""
    Dim my組裝數量 As String = "1"  '--防呆輸入
    '--Main Code
    Dim mydt3 As New DataTable

    ''' <summary>
    ''' These are column positions, counted from zero; the set skips position 2, so a change to the
    ''' column layout needs these values updated to match.
    ''' </summary>
    Dim ColWhID As Int16 = 0
    Dim ColWhName As Int16 = 1
    Dim Col庫存量 As Int16 = 3
    Dim Col訂單未出 As Int16 = 4
    Dim Col採購未到 As Int16 = 5
    Dim ColItemID As Int16 = 6
    Dim Col調撥未入 As Int16 = 7
    Dim Col調撥未出 As Int16 = 8
    Dim ColWhoby As Int16 = 9

    '--
    Dim leDaBiCo_dg1 As Boolean = True

    ''' <summary>
    ''' These flags start as True while le_read starts as False, so code testing them sees that
    ''' difference before anything changes them.
    ''' </summary>
    Dim le_1026_Exe As Boolean = True   '--指示是否已執行過
    Dim le_1033_Exe As Boolean = True
    Dim le_1071_Quest As Boolean = True     '--指示是否已查詢過
    Dim le_1066_Exe As Boolean = True

    Dim le_read As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form's Dispose still runs even if disposing the
        ' components throws.
        Try
            ' The components container can be Nothing, and when disposing is False the call comes
            ' from finalization, so other managed objects are left untouched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
