' Holds the form's working state (eight DataTables, editing and money flags, grid column
' positions), builds the designer controls in the constructor, and releases them when the form is
' disposed.
Imports System.Data
Imports System.Data.SqlClient

Partial Public Class frmItemWHALL
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項

    Private PrevResizeX As Long = 0
    Private PrevResizeY As Long = 0
    Private mydt2 As New DataTable()
    Private mydt3 As New DataTable()
    Private mydt4 As New DataTable()
    Private mydt5 As New DataTable()
    Private mydt6 As New DataTable()
    Private mydt7 As New DataTable()
    Private mydt8 As New DataTable()
    Private mydt_追蹤 As New DataTable
    Private edit1 As Boolean = True
    Private EXEC1 As Boolean = True
    Private allow1 As Boolean = False
    ''' <summary>
    ''' Fixed column positions 0 through 5, numbered in declaration order.
    ''' </summary>
    Private ColA01 As Int16 = 0
    Private ColA01N = 1
    Private ColA02 As Int16 = 2
    Private COlA02N As Int16 = 3
    Private ColC01 As Int16 = 4
    Private ColC05 As Int16 = 5
    Private InputMoney As Boolean = False
    Private BO_MONEY As Boolean = False
    Private LAST_TAP As Integer = 0

    ''' <summary>
    ''' These two take the values of G2ColC04 and G2ColC04Name when the form object is created.
    ''' </summary>
    Private G7來源 As Integer = G2ColC04
    Private G7序號 As Integer = G2ColC04Name

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The components container is released only on an explicit dispose and only if it
            ' exists; the Finally still disposes the base form if that call throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
