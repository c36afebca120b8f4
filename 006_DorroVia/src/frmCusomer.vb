' Holds one partial piece of a Windows Forms form class: control fields declared WithEvents, a
' string field and an OpenFileDialog field, and fixed integer column indexes for grids. The
' imports bring QR code, OleDb, printing, imaging and NPOI spreadsheet namespaces into scope.
Imports System.Data
Imports MessagingToolkit.QRCode.Codec
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Menu
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.UserModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCusomer
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class attach to these controls through Handles clauses, and
    ''' assigning a new object to the field moves that hookup to it.
    ''' </summary>
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents LinkLabOrder As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabQun As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabSale As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtC59 As System.Windows.Forms.TextBox
    Friend WithEvents labC59 As System.Windows.Forms.Label
    Friend WithEvents ComboC57 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents panOut2 As System.Windows.Forms.Panel
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents LinkC01_積點 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents ComboC63 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC63 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboC64 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC64 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents ComboC65 As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label

    Private myCuID As String
    ''' <summary>
    ''' Declared without New, so it stays Nothing until an instance is assigned.
    ''' </summary>
    Private ofd As OpenFileDialog

    ''' <summary>
    ''' The G6 indexes run from 0 to 8 with no gaps, so changing the column order means updating all
    ''' of them together.
    ''' </summary>
    Private Const G6ColA01 As Integer = 0
    Private Const G6ColC01 As Integer = 1

    Private Const G6ColItem As Integer = 2 '商品序號
    Private Const G6ColC02 As Integer = 3
    Private Const G6ColUnit As Integer = 4
    Private Const G6ColC03 As Integer = 5
    Private Const G6ColC04 As Integer = 6
    Private Const G6ColType As Integer = 7
    Private Const G6ColFlag As Integer = 8
    ''' <summary>
    ''' Shares the value 6 with G6ColC04 but indexes a different grid, so the two can change
    ''' independently.
    ''' </summary>
    Private Const G3CType As Integer = 6 'C03
    'for g7image
    Private Const G7來源 As Integer = 10
    ''' <summary>
    ''' An index of 11 needs a grid with at least 12 columns.
    ''' </summary>
    Private Const G7序號 As Integer = 11

End Class
