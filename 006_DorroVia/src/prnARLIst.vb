' Sets up a Windows Form: disposal of its component container, two designer controls, and
' form-level fields holding fixed three-character codes, a 48 line maximum and filter values with
' defaults.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class prnARLIst
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the component container
        ' throws.
        Try
            ' The container is released only on explicit disposal and only when it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboType As System.Windows.Forms.ComboBox

    Dim ck1 As Boolean = False
    Const my_銷售 As String = "090"
    Const my_銷退 As String = "09R"
    Const my_訂金 As String = "09L"
    Const my_進貨退回 As String = "016"
    Const my_其他收入 As String = "171"
    Dim cPrnNum As String

    Const nMaxLine As Integer = 48

    ''' <summary>
    ''' These fields start as empty strings rather than Nothing.
    ''' </summary>
    Dim mysDate As String = ""
    Dim myeDate As String = ""
    Dim my顧客ID As String = ""
    Dim my顧客名稱 As String = ""
    Dim myleOverdue As Boolean = False
    Dim myDef_ComboPrnType As String = "1"

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
