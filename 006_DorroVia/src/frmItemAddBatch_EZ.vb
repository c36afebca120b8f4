' Declares the fields and lifecycle code of a Windows Forms form whose grid has checkbox, text and
' combo-box item columns. The constructor runs InitializeComponent. The Dispose override releases
' the components container before the base form cleans up. The remaining fields hold per-instance
' state: two data tables, flags, counters and a helper form created along with this one.
Imports System.Data
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmItemAddBatch_EZ
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if releasing the container throws, so the
        ' form's own handles are still freed.
        Try
            ' Checking for Nothing avoids a NullReferenceException when no component container was
            ' assigned, and disposing is False when called from finalization.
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
    ''' WithEvents lets methods in this class attach to these controls and columns through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents TxtC31 As TextBox
    Friend WithEvents LinkLabel2 As LinkLabel
    Friend WithEvents txtA01 As TextBox
    Friend WithEvents CK As DataGridViewCheckBoxColumn
    Friend WithEvents A01 As DataGridViewTextBoxColumn
    Friend WithEvents C01 As DataGridViewTextBoxColumn
    Friend WithEvents C04 As DataGridViewComboBoxColumn
    Friend WithEvents C07 As DataGridViewComboBoxColumn
    Friend WithEvents C58 As DataGridViewComboBoxColumn
    Friend WithEvents C30 As DataGridViewTextBoxColumn
    Friend WithEvents C09 As DataGridViewTextBoxColumn
    Friend WithEvents C05 As DataGridViewTextBoxColumn
    Friend WithEvents C06 As DataGridViewTextBoxColumn
    Friend WithEvents Qty As DataGridViewTextBoxColumn
    Friend WithEvents C34 As DataGridViewTextBoxColumn
    Friend WithEvents C48 As DataGridViewComboBoxColumn
    Friend WithEvents C59 As DataGridViewComboBoxColumn
    Friend WithEvents C27 As DataGridViewCheckBoxColumn
    Friend WithEvents num1 As DataGridViewTextBoxColumn
    Friend WithEvents s1 As DataGridViewTextBoxColumn
    Friend WithEvents s2 As DataGridViewTextBoxColumn
    Friend WithEvents o1 As DataGridViewTextBoxColumn
    Friend WithEvents o2 As DataGridViewTextBoxColumn
    Friend WithEvents C56 As DataGridViewComboBoxColumn
    Friend WithEvents C37 As DataGridViewTextBoxColumn
    Friend WithEvents C36 As DataGridViewTextBoxColumn
    Friend WithEvents C38 As DataGridViewTextBoxColumn
    Friend WithEvents C31 As DataGridViewTextBoxColumn

    Dim PrevResizeX As Int64, PrevResizeY As Int64
    Dim myDataFlag As Int16
    Dim mycnStr As String
    Dim ofd As OpenFileDialog
    Public tb1 As New DataTable
    Public xi As Integer = 0
    ''' <summary>
    ''' The upper bound is 3, so the array holds four strings, indexes 0 through 3.
    ''' </summary>
    Dim aReturn(3) As String
    Dim lRetFlag As String
    Public mydt As New DataTable
    Const ColImage As Integer = 0

    Public main_index As Integer = 0
    Public reload1 As Boolean = False
    Public P1 As Integer

    ''' <summary>
    ''' The field initializer creates a new frmItemWHALL for every instance of this form, before the
    ''' constructor body runs.
    ''' </summary>
    Dim frmItemWH_a As New frmItemWHALL
    ''' <summary>
    ''' Typed Object, so this starts as a boxed Boolean False and can later hold any type.
    ''' </summary>
    Dim BTxtC04L As Object = False
    Public excel_1 As Boolean = False

End Class
