' Sets up the designer half of a form: it disposes the component container, keeps form-level
' fields and numbers 25 column positions from 0 to 24.
Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmQuotationToOD1
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures the base form is disposed even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Dim myReID As String
    Dim lReturn As Boolean = False


    Dim mydt As New DataTable
    Dim myleQuest As Boolean = False

    ''' <summary>
    ''' Indexes run consecutively from 0 here to 24 on the next line, so inserting a column means
    ''' renumbering the rest.
    ''' </summary>
    Dim Colsv As Int16 = 0, ColA01 As Int16 = 1, ColC04 As Int16 = 2, ColA01s As Int16 = 3, ColEZOrID As Int16 = 4, ColEZSaID As Int16 = 5, ColEZSaAmt As Int16 = 6, ColC18 As Int16 = 7, Col蝦皮費用 As Int16 = 8, ColEZ未收 As Int16 = 9, ColEZ收款單 As Int16 = 10
    Dim ColC05 As Int16 = 11, ColC06 As Int16 = 12, ColC07 As Int16 = 13, ColC08 As Int16 = 14, ColC09 As Int16 = 15, ColC10 As Int16 = 16, ColC11 As Int16 = 17, ColC12 As Int16 = 18, ColC13 As Int16 = 19, ColC14 As Int16 = 20, ColC15 As Int16 = 21, ColC16 As Int16 = 22, ColC17 As Int16 = 23, ColC02 As Int16 = 24

    Dim str據點代號 As String = ""

    ''' <summary>
    ''' The constructor only runs the designer's InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
