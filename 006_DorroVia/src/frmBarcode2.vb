' Holds the state and designer-declared controls for a Windows Forms barcode window, set up as one
' part of a partial class. The constructor builds the controls through InitializeComponent, and
' Dispose releases the designer's component container before the base form cleans up. The
' remaining fields are tables, print positions, flags and one-letter barcode codes, all with fixed
' starting values that exist as soon as an instance is created.
Imports System.ComponentModel
Imports System.Security.Cryptography
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.Strings
Imports System.Drawing.Drawing2D

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBarcode2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form still releases its own resources even if
        ' disposing the component container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed objects are
            ' left alone; components stays Nothing unless the designer added a non-control
            ' component to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The same disposing flag is passed on so the base form can tell an explicit Dispose
            ' from finalization.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These WithEvents fields let handlers bind with Handles clauses; each one stays Nothing until
    ''' InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents ComboBoxup As System.Windows.Forms.ComboBox
    Friend WithEvents Checkpri As System.Windows.Forms.CheckBox
    Friend WithEvents Checkpro As System.Windows.Forms.CheckBox
    Friend WithEvents ComboSize As System.Windows.Forms.ComboBox
    Friend WithEvents ComboPrn As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LabelY As System.Windows.Forms.Label
    Friend WithEvents TextBoxX As System.Windows.Forms.TextBox
    Friend WithEvents LabelX As System.Windows.Forms.Label
    Friend WithEvents ComboC100 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The print document and print dialog are separate components, so a handler can hand the
    ''' document to the dialog for printer selection before printing.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' Declared WithEvents so its DoWork, ProgressChanged and RunWorkerCompleted events can be
    ''' handled by Handles clauses.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Labelup As System.Windows.Forms.Label
    Friend WithEvents panPic As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSavePic As System.Windows.Forms.Button
    Friend WithEvents PictureBoxLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Buttonclose As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents ComboC205 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox20 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblC178 As System.Windows.Forms.Label
    Friend WithEvents ComboC178 As System.Windows.Forms.ComboBox
    Friend WithEvents txtChange As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTRansfer As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ComboC281 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboC252 As System.Windows.Forms.ComboBox
    Friend WithEvents lblC253 As System.Windows.Forms.Label
    Friend WithEvents ComboC253 As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    ''' <summary>
    ''' These grid column fields use Chinese identifiers as they stand.
    ''' </summary>
    Friend WithEvents 商品條碼 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 商品代碼 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 商品名稱 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 標價 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 量 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ComboC254 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelC254 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents ComboC326 As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ComboBBB As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabelDiscount As System.Windows.Forms.LinkLabel
    Friend WithEvents CheckBoxDiscount As System.Windows.Forms.CheckBox
    Friend WithEvents PanelDiscount As System.Windows.Forms.Panel
    Friend WithEvents LabelDC2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDC As System.Windows.Forms.TextBox
    Friend WithEvents LabelDC1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabelDC3 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtimagesize As System.Windows.Forms.TextBox
    Friend WithEvents Labimagesize As System.Windows.Forms.Label
    Friend WithEvents ComboC43 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC43 As System.Windows.Forms.Label

    ''' <summary>
    ''' A new Pub instance is created for every form instance, not shared between forms.
    ''' </summary>
    Dim pub1 As New Pub
    Dim msg1 As String
    Dim STATE, STATE1 As String
    Dim tb As DataTable
    Dim tbx As DataTable
    ''' <summary>
    ''' With As New on a multi-name declaration, tb1 and tb2 each get their own separate DataTable,
    ''' so filling one does not change the other.
    ''' </summary>
    Public tb1, tb2 As New DataTable
    Dim tbG As New DataTable
    Dim tbc As DataTable
    Dim prPrintStr As String = "", PrPrnName As String
    ''' <summary>
    ''' Public counters start at zero and can be read or reset from outside the form.
    ''' </summary>
    Public xi As Integer = 0
    Public xj As Integer = 0
    Dim cPrn As String = ""
    Dim cPrn1 As String = ""
    Dim cPrn2 As String = ""
    Private prtxtPhoto As String = ""
    Private ofd As System.Windows.Forms.OpenFileDialog
    Private mainFont As System.Drawing.Font
    Private mainFont1 As System.Drawing.Font
    Private tbd As DataTable
    Dim S3 As String = "", S100 As String = ""
    ''' <summary>
    ''' As New Decimal sets both GX and GY to zero.
    ''' </summary>
    Dim GX, GY As New Decimal
    Dim Fstr As String = ""
    Dim status As Boolean = True

    ''print Barcode
    Dim drawPointUP As New PointF
    ''' <summary>
    ''' Each PointF created with New starts at (0, 0), so an unset draw position places output at
    ''' the top-left corner.
    ''' </summary>
    Dim drawPointDOWN As New PointF
    Dim drawPointLEFT As New PointF
    Dim drawPointPICLEFT As New PointF
    Dim drawPointC254 As New PointF
    Dim drawPointC39 As New PointF
    Dim drawPointLOGO As New PointF
    Dim drawPointC128 As New PointF

    ''' <summary>
    ''' Public flag that starts True and can be changed by other code before it is read.
    ''' </summary>
    Public bolTBA011 As Boolean = True
    '-------------------------------------------------
    ' 列印條碼，專用變數
    '-------------------------------------------------
    Dim BarCodeTable As New DataTable
    ''' <summary>
    ''' These fixed positions run 0 through 4; if the order of the barcode table's columns changes,
    ''' these values must change with it.
    ''' </summary>
    Dim ColBarCode As Integer = 0
    Dim ColItemSN As Integer = 1
    Dim ColItemName As Integer = 2
    Dim ColMoney As Integer = 3
    Dim ColPage As Integer = 4
    ''' <summary>
    ''' Created empty along with the form, so it is never Nothing before it is filled.
    ''' </summary>
    Dim mydtItem As New DataTable

    Dim cm1 As String
    Dim leOK As Boolean = True
    Dim msg3 As Integer = 0
    ''' <summary>
    ''' Starts True, so the form begins in the state this flag marks until code clears it.
    ''' </summary>
    Dim my編輯 As Boolean = True

    ''' <summary>
    ''' Two separate empty tables, each created when the form is built.
    ''' </summary>
    Dim my_商標1 As New DataTable
    Dim my_商標2 As New DataTable
    ''' <summary>
    ''' Starts False, so the behaviour this flag enables is off until code sets it.
    ''' </summary>
    Dim my_展開多條碼 As Boolean = False

    ''' <summary>
    ''' Starts False, so the image-size setting is not used until this flag is set.
    ''' </summary>
    Dim my_leimagesize As Boolean = False

    ''' <summary>
    ''' The three barcode fields hold different one-letter strings, so comparing a value against
    ''' them tells the three barcode types apart.
    ''' </summary>
    Dim barcode_code39 As String = "B"
    Dim barcode_code128 As String = "A"
    Dim barcode_pdf417 As String = "Z"

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, because every WithEvents
    ''' control is Nothing until it runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
