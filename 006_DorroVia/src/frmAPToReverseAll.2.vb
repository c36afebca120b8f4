' Holds the shared state of a partial Windows form, including resize values, tab index settings,
' eight DataTables, seven Double fields, and public flags and coordinates that other code can set,
' plus its constructor and disposal.
Imports System.Data.SqlClient

Partial Public Class frmAPToReverseAll
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private PrevResizeX As Long = 0
    Private PrevResizeY As Long = 0

    Private my預付自動折抵 As Boolean = False

    Dim myTab_1_Index_預付貨款 = 3
    Dim myTab_2_Index_進貨單_付款給廠商 = 0

    ''' <summary>
    ''' Each DataTable is created empty along with the form, so code can fill or read it without a
    ''' null check.
    ''' </summary>
    Dim mydt As New DataTable
    Dim mydt4 As New DataTable
    Dim mydt5 As New DataTable
    Dim mydtDV6 As New DataTable
    Dim mydt2 As New DataTable
    Dim mydt3 As New DataTable
    Dim mydt6 As New DataTable
    Dim mydt7 As New DataTable

    Dim leTemp1 As Double = 0
    Dim leTemp2 As Double = 0
    Dim leTemp3 As Double = 0
    Dim leTemp4 As Double = 0
    Dim leTemp5 As Double = 0
    Dim leTemp6 As Double = 0
    Dim leTemp7 As Double = 0

    Public frmItemReceived_bol As Boolean = False
    Public frmReturnSale_bol As Boolean = False

    Public frm_open As Boolean = False
    Public frm_LO_X As Integer = 0
    Public frm_LO_Y As Integer = 0

    ''' <summary>
    ''' InitializeComponent has to run first so the designer-built controls exist before any other
    ''' code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the component container throws.
        Try
            ' The container is only disposed on an explicit Dispose call (disposing True) and only
            ' when it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
