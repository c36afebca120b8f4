' Holds the form-level state of this Windows Forms window: grid column positions, SQL clause
' fragments, status flags, three child forms created up front, and the controls declared for the
' designer. Field initializers run before the body of New, so the child forms and the empty
' DataTable already exist when InitializeComponent is called. The Dispose override frees the
' designer's component container before the base form cleans up.
Imports System.Data.SqlClient
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmItem
    Inherits System.Windows.Forms.Form

    Dim PrevResizeX As Long = 0

    Dim PrevResizeY As Long = 0
    Private mydt2 As New DataTable '存放欄位資料
    Private myDataFlag As Short = 0 '資料新增狀態旗號
    Private mycnStr As String '資料庫連接參數
    Private ofd As OpenFileDialog

    Public myFromID As String = "1004"
    Private AA03Name As String = fw("存檔中..........")


    Dim flg1 As Boolean = False
    Public flgxxx As Integer = 0
    Public qry_sql As String = ""

    Public tpsql As String = ""
    Private tempsql_where As String = ""
    Private tempsql_order As String = ""
    Private tempsql_from As String = ""
    Private tempsql_top As String = ""
    ''' <summary>
    ''' These three forms are built whenever frmItem is constructed, so creating this form always
    ''' creates them as well.
    ''' </summary>
    Dim prnItemList2_a As New prnItemList2
    Dim frmSaleOff2_a As New frmSaleOff2
    Dim frmItemWH_a As New frmItemWHALL
    Dim myItemID As String = ""
    Dim bOpen As Boolean = False
    ''' <summary>
    ''' This is declared As Object even though it holds a DataTable, so member access through it is
    ''' late bound.
    ''' </summary>
    Dim mydtCuList As Object = New DataTable
    Dim box_path As String = ""
    Dim load_pic_x As Integer = 0
    '在 DataGridView中顯示各欄位
    Private Const ColImage = 0
    ''' <summary>
    ''' These are zero-based grid column indexes that continue from ColImage at 0. ColA01 is the
    ''' second column and ColC30, at 11, is the twelfth. Adding or reordering grid columns means
    ''' renumbering them.
    ''' </summary>
    Private Const ColA01 = 1
    Private Const ColC01 = 2
    Private Const ColC09 = 3
    Private Const ColC05 = 4
    Private Const ColC06 = 5
    Private Const ColC34 = 6
    Private Const ColC04 = 7
    Private Const ColQty = 8
    Private Const ColUnit = 9
    Private Const ColLoc = 10
    Private Const ColC30 = 11
    ''' <summary>
    ''' P1_1 and P1_2 are text flags that start as "N", not Booleans, so any test against them must
    ''' compare the same string.
    ''' </summary>
    Private P1_1 As String = "N", P1_2 As String = "N", P_V As Boolean = False
    Public OPEN_Pur As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure MyBase.Dispose still runs if disposing the components throws.
        Try
            ' When disposing is False, only the base class cleans up and the component container
            ' is left untouched.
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
    ''' WithEvents lets event handlers bind to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents LinkLOST As System.Windows.Forms.LinkLabel
    Friend WithEvents CheckBoxP As System.Windows.Forms.CheckBox
    Friend WithEvents panOut1 As System.Windows.Forms.Panel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolAssembly As System.Windows.Forms.ToolStripButton
    Friend WithEvents LinkLabLocation As System.Windows.Forms.LinkLabel
    Friend WithEvents TextLocation As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LabC47 As System.Windows.Forms.Label
    Friend WithEvents TxtC47 As System.Windows.Forms.TextBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents LinkLabLocationEdit As System.Windows.Forms.LinkLabel
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
End Class
