' Declares a Windows Forms window's controls, the state fields it keeps between events, and fixed
' column positions for its grids, plus its Dispose override and constructor. Field initializers
' run when an instance is constructed, before InitializeComponent is called. Dispose releases the
' components container first and then the base form.
Imports System.Data.SqlClient
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBOM
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Only an explicit Dispose call (disposing True) releases the container; a
            ' finalizer-driven call skips it and goes straight to base cleanup.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is still disposed when disposing the container
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and Friend makes them reachable from
    ''' elsewhere in the assembly.
    ''' </summary>
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents TxtC06 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdout As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdin As System.Windows.Forms.ToolStripButton
    Friend WithEvents G1D As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents G1Image As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents C01 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents C01Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PurQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitPur As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PurQtyMod As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Unit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C03 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C04 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C05 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C06 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GS1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GS2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GS3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GS4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents G2D As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents cmdInput1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabC02 As System.Windows.Forms.Label
    Friend WithEvents TxtC02 As System.Windows.Forms.TextBox
    Friend WithEvents LKC02 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLab廠商加工費用 As System.Windows.Forms.LinkLabel

    ''' <summary>
    ''' Both start at 0, so the first reading has nothing earlier to compare against.
    ''' </summary>
    Private PrevResizeX As Int64 = 0
    Private PrevResizeY As Int64 = 0

    ''' <summary>
    ''' Each table is created empty together with the form, so its columns and rows must be filled
    ''' in before use.
    ''' </summary>
    Dim mydt1 As New DataTable
    Dim mydt2 As New DataTable
    Dim mydt3 As New DataTable

    Dim myDataFlag As Int16 = 0
    Dim mycnStr As String

    ''' <summary>
    ''' Public, so a caller can replace this default before the form is shown.
    ''' </summary>
    Public myFromID As String = "1100"

    ''' <summary>
    ''' Cells are addressed by these positions. They must match the grid's real column order, which
    ''' leaves 10–15 and 17 unnamed here, so moving a column means updating them.
    ''' </summary>
    Const ColDel As Integer = 0
    Const ColImage As Integer = 1
    Const ColC01 As Integer = 2
    Const ColC01Name As Integer = 3
    Const ColC02 As Integer = 4
    Const ColPurQty As Integer = 5
    Const ColUnitPur As Integer = 6
    Const ColPurQtyMod As Integer = 7
    Const ColUnit As Integer = 8
    Const ColC03 As Integer = 9
    Const Col_GS3 As Integer = 16
    Const colUnitQty As Integer = 18

    ''' <summary>
    ''' Made by a field initializer, so one instance is built with each form.
    ''' </summary>
    Dim objPicBox As New frmDSPicBox
    Dim prtxtPhoto As String = ""

    Dim prosum As Double = 0
    Dim allsum As Double = 0

    ''' <summary>
    ''' Public fields that other code can read or set on the form instance.
    ''' </summary>
    Public PA01 As String = ""
    Public PriByReceivedID As String = ""
    Public PrileByReceivedOK As Boolean = False
    Public PribolEdit As Boolean = True

    Dim load_pic_x As Integer = 0
    Dim myByReceivedIDIn As String = ""
    ''' <summary>
    ''' Positions for the second grid's cells, held in Dim fields rather than constants.
    ''' </summary>
    Dim G2ColDel = 0
    Dim G2ColSC01 = 1
    Dim G2ColC01 = 2
    Dim G2ColSC02 = 3
    Dim G2ColSC08 = 4

    ''' <summary>
    ''' Calls InitializeComponent so the designer-declared controls exist as soon as construction
    ''' finishes.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
