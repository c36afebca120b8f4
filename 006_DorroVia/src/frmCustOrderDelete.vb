' Declares the state of the Windows Forms class frmCustOrderDelete: labels, text boxes, link
' labels, a binding source, a tooltip, print documents and a print dialog, plus integer column
' constants and a few private fields for file, font and print work. The class is Partial, so these
' declarations merge with the rest of the class at compile time, and its methods use these fields
' by name. The constants give fixed column positions for a header field set and an item line set,
' so cells can be addressed by name instead of by bare number. Constants are implicitly Shared, so
' other classes can read them as frmCustOrderDelete.ColC04 without creating the form.
Imports System.Data.SqlClient
Imports DorroVia.My.Resources
Imports EZTDLL.Module1
Imports System.Drawing.Text.TextRenderingHint
Imports EzTooLDLL.Function_Item
Imports EzTooLDLL.App_Code_Class
Imports EzTooLDLL.function_Hardware
Imports EzTooLDLL.Function_AccountReceivable
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCustOrderDelete
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents, so methods with a Handles clause on it are wired
    ''' automatically, and assigning a new instance to the field moves those handlers to the new
    ''' instance.
    ''' </summary>
    Friend WithEvents LabelC46 As System.Windows.Forms.Label
    Friend WithEvents txtC46 As System.Windows.Forms.TextBox
    Friend WithEvents LabC37 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtC46P As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Txttax3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC36 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TxtC35 As System.Windows.Forms.TextBox
    Friend WithEvents Txttax2 As System.Windows.Forms.TextBox
    Friend WithEvents Txttax1 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtC15 As System.Windows.Forms.TextBox
    Friend WithEvents Labeltax1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtC10 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC11 As System.Windows.Forms.TextBox
    Friend WithEvents LinkTax3 As System.Windows.Forms.LinkLabel
    Friend WithEvents Labeltax3 As System.Windows.Forms.Label
    Friend WithEvents LinkTax2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Labeltax2 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel46 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents TxtC05 As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' PrintPage handlers bound through Handles on these documents run once per page each time
    ''' Print is called on that document.
    ''' </summary>
    Friend WithEvents PrintDocument3 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument2 As System.Drawing.Printing.PrintDocument
    Friend WithEvents LabelC05 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' Despite the Txt prefix, TxtC04L is a LinkLabel, so it raises LinkClicked and has no editable
    ''' text.
    ''' </summary>
    Friend WithEvents TxtC04L As System.Windows.Forms.LinkLabel
    Friend WithEvents lblC33 As System.Windows.Forms.Label
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents linkP As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtC04Card As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    ''' <summary>
    ''' A BindingSource, so controls bound to it follow its Position when the current record
    ''' changes.
    ''' </summary>
    Friend WithEvents myRS As System.Windows.Forms.BindingSource
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents panC705 As System.Windows.Forms.Panel
    Friend WithEvents txtC68 As System.Windows.Forms.TextBox
    Friend WithEvents linkC45 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtC69 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Private String field that stays Nothing until some method assigns it, so readers must not
    ''' assume a value.
    ''' </summary>
    Private mycnStr As String
    ''' <summary>
    ''' Fixed form number kept as a String, not an Integer, so it is used as text.
    ''' </summary>
    Private Const cFormNo As String = "1043"
    '------------------------------------相關抬頭宣告-------------------
    '------抬頭欄位------
    Public Const ColC01 As Integer = 1
    ''' <summary>
    ''' Header columns start at 1 with ColC01, leaving index 0 without a named constant.
    ''' </summary>
    Public Const ColC01Name As Integer = 2
    Public Const ColC02 As Integer = 3
    Public Const ColC03 As Integer = 4
    Public Const ColC07 As Integer = 5
    Public Const ColC09 As Integer = 6
    Public Const ColC10 As Integer = 7
    Public Const ColC15 As Integer = 8
    Public Const ColC15Name As Integer = 9
    Public Const ColC17 As Integer = 10
    Public Const ColC04 As Integer = 11
    Public Const ColC04Name As Integer = 12
    Public Const ColC18 As Integer = 13
    Public Const ColC19 As Integer = 14
    Public Const ColC20 As Integer = 15
    ''' <summary>
    ''' ColC20 is 15 and ColC22 is 17, so header index 16 has no named constant.
    ''' </summary>
    Public Const ColC22 As Integer = 17
    Public Const ColC23 As Integer = 18
    Public Const ColA03 As Integer = 19
    Public Const ColFlag As Integer = 20
    Public Const ColDefAmt As Integer = 21
    ''' <summary>
    ''' ColC43 at 22 is the highest header index listed, so a header grid addressed by these
    ''' constants needs at least 23 columns.
    ''' </summary>
    Public Const ColC43 As Integer = 22

    '-----出貨商品資料表-----
    Public Const ItemColDL As Integer = 0
    ''' <summary>
    ''' Item columns start at 0 with ItemColDL, unlike the header columns that start at 1.
    ''' </summary>
    Public Const ItemColImage As Integer = 1
    Public Const ItemColC01 As Integer = 2
    Public Const ItemColC01Name As Integer = 3
    Public Const ItemColC02 As Integer = 4
    Public Const ItemColUnit As Integer = 5
    Public Const ItemColC03 As Integer = 6
    Public Const ItemColC04 As Integer = 7
    Public Const ItemColC06 As Integer = 8
    Public Const ItemColC07 As Integer = 9
    Public Const ItemColC08 As Integer = 10
    Public Const ItemColC10 As Integer = 11
    Public Const ItemColC05 As Integer = 12
    Public Const ItemColC05Name As Integer = 13
    Public Const ItemColkindid As Integer = 14
    Public Const ItemColstaffp As Integer = 15
    Public Const ItemColC11 As Integer = 16
    Public Const ItemColC12 As Integer = 17
    Public Const ItemColC13 As Integer = 18
    ''' <summary>
    ''' ItemColC13 is 18 and ItemColC16 is 21, so item indexes 19 and 20 have no named constant.
    ''' </summary>
    Public Const ItemColC16 As Integer = 21
    Public Const ItemColA03 As Integer = 22
    Public Const ItemColFlag As Integer = 23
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
    Public Const ItemColC02Old As Integer = 37
    Public Const ItemColfree As Integer = 38 '20200916
    Public Const ItemColunINV As Integer = 39 '第一次 SPLIT DATA GRID
    Public Const ItemColunOrd As Integer = 40 '第一次 SPLIT DATA GRID
    Public Const ItemColunPur As Integer = 41 '第一次 SPLIT DATA GRID

    Public Const ItemColDisType As Integer = 42 '促銷使用
    Public Const ItemColDisCode As Integer = 43 '促銷使用
    Public Const ItemColDisDelID As Integer = 44 '促銷使用
    ''' <summary>
    ''' ItemColDedPoint at 45 is the highest item index, so an item grid addressed by these
    ''' constants needs at least 46 columns.
    ''' </summary>
    Public Const ItemColDedPoint As Integer = 45 '20240710
    '-----請款單-----
    Private Const nMaxLine As Integer = 42 '每行含l
    ''' <summary>
    ''' Holds Nothing until a dialog instance is created and assigned.
    ''' </summary>
    Private ofd As OpenFileDialog
    ''' <summary>
    ''' Dim at class level is Private in Visual Basic, and the single As clause types all three
    ''' names as Font.
    ''' </summary>
    Dim mainFont, mainFont1, mainFont2 As Font

    ''' <summary>
    ''' Byte array field that is Nothing until assigned, so its Length cannot be read before then.
    ''' </summary>
    Private c字形檔陣列() As Byte

    ''' <summary>
    ''' FontFamily field that is Nothing until assigned, so building a Font from it needs a prior
    ''' check or assignment.
    ''' </summary>
    Private c輸出字形 As FontFamily

End Class
