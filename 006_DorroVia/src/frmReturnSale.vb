' Declares a Windows Forms form's event-bound controls, a set of named column indexes, and
' form-level fields for a string, a file dialog, fonts, a byte array and a font family. The column
' constants give names to positions 0 through 38, so code can refer to a column by name rather
' than by a bare number. All fields here belong to each form instance, so every method of the
' class on that instance shares the same values.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Web.HttpUtility
Imports InvoicePrintingLib 'EZInvoice.dll
Imports DorroVia.modPay
Imports DorroVia.EzConst

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReturnSale
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項

    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' Because these fields are declared WithEvents, methods in this class can handle their events
    ''' with Handles clauses. Friend access makes them reachable from anywhere in the same assembly,
    ''' not only from this form.
    ''' </summary>
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LabEditEND As System.Windows.Forms.Label
    Friend WithEvents TimerFIX As System.Windows.Forms.Timer
    Friend WithEvents LinkLabC33 As System.Windows.Forms.LinkLabel
    Friend WithEvents LKC03 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabeC33 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkTax2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelCCmsg As System.Windows.Forms.Label
    Friend WithEvents TxtC44 As System.Windows.Forms.TextBox
    Friend WithEvents panKey As System.Windows.Forms.Panel
    Friend WithEvents btnClosePan As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents LabelCC As System.Windows.Forms.Label
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents TimerCCARD As System.Windows.Forms.Timer
    Friend WithEvents LabelPAY3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelCMONEY As System.Windows.Forms.Label
    Friend WithEvents Linksummons As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkTax3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabeldoor As System.Windows.Forms.LinkLabel
    Friend WithEvents LabEnter As System.Windows.Forms.Label
    Friend WithEvents LinkLabC35 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtC55 As System.Windows.Forms.TextBox
    Friend WithEvents txtC63 As System.Windows.Forms.TextBox
    Friend WithEvents txtC70 As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabC70 As System.Windows.Forms.LinkLabel
    Friend WithEvents LabC63 As System.Windows.Forms.Label
    Friend WithEvents LabC55 As System.Windows.Forms.Label


    ''' <summary>
    ''' A Dim at class level is Private, so only this class can read or change this string, and it
    ''' stays Nothing until something assigns it.
    ''' </summary>
    Dim mycnStr As String


    ''' <summary>
    ''' These indexes run 0 to 38 with no gaps or repeats. Inserting a column means shifting every
    ''' later value. For example, a new column at 5 would move ItemColUnit to 6 and ItemColLoca to
    ''' 39.
    ''' </summary>
    Private Const ItemColDL As Integer = 0
    Private Const ItemColImage As Integer = 1
    Private Const ItemColC01 As Integer = 2
    Private Const ItemColC01Name As Integer = 3
    Private Const ItemColC02 As Integer = 4
    ''' <summary>
    ''' Public constants such as this one can be used outside the class as
    ''' frmReturnSale.ItemColUnit, so renumbering them also changes results for those callers.
    ''' </summary>
    Public Const ItemColUnit As Integer = 5
    Private Const ItemColC03 As Integer = 6
    Private Const ItemColC04 As Integer = 7
    Private Const ItemColC06 As Integer = 8
    Public Const ItemCol批號 As Integer = 9
    Public Const ItemCol有效日 As Integer = 10
    Private Const ItemColC07 As Integer = 11
    Private Const ItemColC08 As Integer = 12
    Private Const ItemColC10 As Integer = 13
    Private Const ItemColC05 As Integer = 14
    Private Const ItemColC05Name As Integer = 15
    Private Const ItemColkindid As Integer = 16
    Private Const ItemColC11 As Integer = 17
    Private Const ItemColC12 As Integer = 18
    Private Const ItemColC13 As Integer = 19
    Private Const ItemColC14 As Integer = 20
    Private Const ItemColC15 As Integer = 21
    Private Const ItemColC16 As Integer = 22
    Public Const ItemColA03 As Integer = 23
    Public Const ItemColC17 As Integer = 24
    Public Const ItemColC17List As Integer = 25
    Public Const ItemColINV As Integer = 26
    Public Const ItemColPur As Integer = 27
    Public Const ItemColOrd As Integer = 28
    Public Const ItemColDefAmt As Integer = 29
    Public Const ItemColC19 As Integer = 30
    Public Const ItemColC20 As Integer = 31
    Public Const ItemColC21 As Integer = 32
    Public Const ItemColC22 As Integer = 33
    Public Const ItemColC23 As Integer = 34
    Public Const ItemColC24 As Integer = 35
    Public Const ItemColC25 As Integer = 36
    Public Const ItemColfree As Integer = 37
    Public Const ItemColLoca As Integer = 38


    ''' <summary>
    ''' Declared but not created here, so it is Nothing until a New OpenFileDialog is assigned.
    ''' </summary>
    Dim ofd As OpenFileDialog

    ''' <summary>
    ''' The three fonts are held per instance and are Nothing until assigned.
    ''' </summary>
    Dim mainFont As Font
    Dim mainFont1 As Font
    Dim mainFont2 As Font

    ''' <summary>
    ''' No size is given, so the array is Nothing until assigned and must be filled before its
    ''' Length is read.
    ''' </summary>
    Dim c字形檔陣列() As Byte

    ''' <summary>
    ''' Starts as Nothing.
    ''' </summary>
    Dim c輸出字形 As FontFamily


End Class
