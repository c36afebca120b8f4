' Designer-side part of a form class that holds its shared working fields and handles construction
' and disposal: the constructor builds the designer controls, and Dispose frees the designer's
' component container before the base form cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDSInvoiceSaveM
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With As New in a multi-variable Dim, each of the three names gets its own separate
    ''' DataTable.
    ''' </summary>
    Dim mydt, mydt1, mydt2 As New DataTable
    Dim myDataFlag As String
    Dim myStr As String
    Dim lReturn As Boolean = False
    Dim aRets As String() = Nothing
    Dim cBySuppID As String = ""
    Dim str銷售單號 As String
    Dim formx As Form
    Const ColA01 = 0
    Const ColC01 = 1
    Const ColC02 = 2
    Const ColC03 = 3
    Const ColC04 = 4
    Const ColC05 = 5
    Dim fang1 As String
    Dim ShowC17 As Boolean
    Dim prPrintStr As String = ""
    Dim mainFont As System.Drawing.Font
    Dim mainFont1 As System.Drawing.Font
    Dim mainFont2 As System.Drawing.Font
    Dim tbx As New DataTable
    Dim tby As New DataTable
    Dim tbz As New DataTable
    Dim GY As Boolean = False

    Dim douSMoney As Double = 0
    Dim InvoName As String = ""
    Dim bPOS As Boolean = False
    Dim mygHelpForm As String = ""
    Dim my載具分類 As String = ""
    Dim my載具numeric As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is released only on an explicit Dispose, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally, base cleanup still runs if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
