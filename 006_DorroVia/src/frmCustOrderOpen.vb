' Defines a Windows Form class that holds state for working with customer orders: a Boolean flag,
' three empty DataTables, an order number string and a string for 倉庫代號. Three sets of integer
' constants give fixed column positions for three grid layouts, so other code can address cells by
' name rather than by raw index. The constructor builds the designer controls, and Dispose
' releases the designer's component container before the base form cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCustOrderOpen
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Dim lReturn As Boolean = False
    ''' <summary>
    ''' Each DataTable is created along with the form, so it is never Nothing when first read; it
    ''' starts with no columns or rows.
    ''' </summary>
    Dim mydt1 As New DataTable
    Dim mydt2 As New DataTable
    Dim mydt3 As New DataTable
    Private prOrderNo As String

    ''' <summary>
    ''' These indexes run from 1 to 24 with none at 0, and each Name column sits right after its
    ''' code column.
    ''' </summary>
    Public Const ColC01 As Integer = 1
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
    Public Const ColC21 As Integer = 16
    Public Const ColC22 As Integer = 17
    Public Const ColC22New As Integer = 18
    Public Const ColC23 As Integer = 19
    Public Const ColA01 As Integer = 20
    Public Const COlA02 As Integer = 21
    Public Const ColA03 As Integer = 22
    Public Const ColFlag As Integer = 23
    Public Const ColDefAmt As Integer = 24
    ''' <summary>
    ''' Item layout: 0 is the image column, no constant names 1, and the rest run from 2 to 21.
    ''' </summary>
    Private Const ItemColImage As Integer = 0
    Private Const ItemColC01 As Integer = 2
    Private Const ItemColC01Name As Integer = 3
    Private Const ItemQty As Integer = 4
    Private Const ItemColC02 As Integer = 5
    Private Const ItemNewQty As Integer = 6
    Private Const ItemColUnit As Integer = 7
    Private Const ItemColC03 As Integer = 8
    Private Const ItemColC04 As Integer = 9
    Private Const ItemColC06 As Integer = 10
    Private Const ItemCol批號 As Integer = 11
    Private Const ItemCol有效日 As Integer = 12
    Private Const ItemColC05 As Integer = 13
    Private Const ItemColC05Name As Integer = 14
    Private Const ItemColA01 As Integer = 15
    Private Const ItemColA02 As Integer = 16
    Private Const ItemColA03 As Integer = 17
    Private Const ItemColInv As Integer = 18
    Private Const ItemColOrd As Integer = 19
    Private Const ItemColPur As Integer = 20
    Private Const ItemColDefAmt As Integer = 21
    ''' <summary>
    ''' Same order as the Item layout, minus its unit, C06, 批號 and 有效日 columns; for example, C05 is
    ''' 13 in Item but 9 here.
    ''' </summary>
    Private Const G3ColImage As Integer = 0
    Private Const G3ColC01 As Integer = 2
    Private Const G3ColC01Name As Integer = 3
    Private Const G3ColQty As Integer = 4
    Private Const G3ColC02 As Integer = 5
    Private Const G3ColNewQty As Integer = 6
    Private Const G3ColC03 As Integer = 7
    Private Const G3ColC04 As Integer = 8
    Private Const G3ColC05 As Integer = 9
    Private Const G3ColC05Name As Integer = 10
    Private Const G3ColA01 As Integer = 11
    Private Const G3ColA02 As Integer = 12
    Private Const G3ColA03 As Integer = 13
    Private Const G3ColInv As Integer = 14
    Private Const G3ColOrd As Integer = 15
    Private Const G3ColPur As Integer = 16
    Private Const G3ColDefAmt As Integer = 17

    Private pr倉庫代號 As String

    ''' <summary>
    ''' InitializeComponent must run first, because it creates the controls that the rest of the
    ''' form uses.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures MyBase.Dispose still runs even if releasing components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
