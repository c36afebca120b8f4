' Holds the per-instance state of a Windows Forms form: column positions, two flags and a data
' table, plus construction and disposal. The constructor builds the controls through
' InitializeComponent, and Dispose releases the component container before disposing the base
' form.
Imports System.Data.SqlClient
Imports EzTooL.clsCreatePayTool
Imports MessagingToolkit.QRCode.Codec
Imports EzTooL.clsvalue
Imports EzTooL.ComRe
Imports System.ComponentModel
Imports EzTooL.EZInvoice
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmQuotationToOD2
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Dim myReID As String
    Dim lReturn As Boolean = False
    ''' <summary>
    ''' A new, empty table is created for each form instance.
    ''' </summary>
    Dim mydt As New DataTable
    Dim myleQuest As Boolean = False


    ''' <summary>
    ''' Column positions run consecutively from 0 to 25 in declaration order, so inserting a column
    ''' means renumbering every later field; ColC02 comes last at 25.
    ''' </summary>
    Dim Colsv As Short = 0
    Dim ColA01 As Short = 1
    Dim ColC01 As Short = 2
    Dim ColC04 As Short = 3
    Dim ColA01s As Short = 4
    Dim ColEZOrID As Short = 5     '--EZOrID
    Dim ColEZSaID As Short = 6     '--EZSaID
    Dim ColEZSaAmt As Short = 7    '--EZSaAmt 裝置後金額
    Dim ColC18 As Short = 8       '--EZ訂單金額
    Dim Col蝦皮費用 As Short = 9
    Dim ColEZ未收 As Short = 10
    Dim ColEZ收款單 As Short = 11
    Dim ColC05 As Short = 12
    Dim ColC06 As Short = 13
    Dim ColC07 As Short = 14
    Dim ColC08 As Short = 15
    Dim ColC09 As Short = 16
    Dim ColC10 As Short = 17
    Dim ColC11 As Short = 18
    Dim ColC12 As Short = 19
    Dim ColC13 As Short = 20
    Dim ColC14 As Short = 21
    Dim ColC15 As Short = 22
    Dim ColC16 As Short = 23
    Dim ColC17 As Short = 24
    Dim ColC02 As Short = 25
    Dim str據點代號 As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only when disposing is True, not on a finalizer pass.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally runs base disposal even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
