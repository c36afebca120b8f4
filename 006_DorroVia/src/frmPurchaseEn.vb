' Declares the controls, shared state and grid column indices for a designer-generated partial
' form class. Dispose releases the designer component container and then always hands off to the
' base form's Dispose. The constants give fixed integer positions for grid columns, so code that
' reads cells by index relies on them matching the column order. The constructor does nothing but
' call InitializeComponent.
Imports EINV.SDK

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPurchaseEn
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are released only on explicit disposal, not from finalization, and only
            ' when the container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents G1Image As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents TxtIn As System.Windows.Forms.TextBox
    Friend WithEvents C01 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ButtonDeLOther As System.Windows.Forms.Button
    Friend WithEvents ButtonToOther As System.Windows.Forms.Button
    Friend WithEvents lblC07 As System.Windows.Forms.Label
    Friend WithEvents TxtC07 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtA01 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtC08 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtC01 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC02 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents LinkC37 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents TxtC78 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC79 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC31 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC30 As System.Windows.Forms.TextBox
    Friend WithEvents LabC25 As System.Windows.Forms.Label
    Friend WithEvents TxtC25 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC14 As System.Windows.Forms.TextBox
    Friend WithEvents LKC14 As System.Windows.Forms.LinkLabel
    Friend WithEvents LblC14 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel

    Dim PrevResizeX As Int64 = 0
    Dim PrevResizeY As Int64 = 0
    ''' <summary>
    ''' Both tables are created with the form instance and live for its whole lifetime.
    ''' </summary>
    Dim mydt1 As New DataTable
    Dim mydt2 As New DataTable
    Dim myDataFlag As Int16 = 0
    Dim mycnStr As String
    ''' <summary>
    ''' Public, so callers can replace this default before the form uses it.
    ''' </summary>
    Public myFromID As String = "1096"
    ''' <summary>
    ''' Constants without an As clause take Integer from their literals; no constant here names
    ''' positions 10 to 12.
    ''' </summary>
    Const ColDel = 0
    Const ColImage = 1
    Const ColC01 = 2       'Hide ColC01
    Const ColC01Name = 3
    Const ColC02 = 4       'Hide ColC02
    Const ColPurQty = 5    '含外包數量  
    Const ColUnitPur = 6
    Const ColPurQtyMod = 7       '不含外包數量

    Const ColUnit = 8      'Hide ColUnit 
    Const ColC03 = 9        'Hide ColC03
    Const ColQty = 13
    Const colUnitQty = 14
    Const ColFlag = 15
    Const ColA03 = 16  'PurID
    ''' <summary>
    ''' Both running totals start at zero for each new form instance.
    ''' </summary>
    Private prosum As Double = 0.0
    Private allsum As Double = 0.0
    Public PA01 As String = ""
    Public PriByReceivedID As String = ""
    ''' <summary>
    ''' The received flag starts False and the edit flag starts True until a caller sets them.
    ''' </summary>
    Public PrileByReceivedOK As Boolean = False
    Public PribolEdit As Boolean = True
    Private load_pic_x As Integer = 0

    ''' <summary>
    ''' The constructor adds no setup beyond InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
