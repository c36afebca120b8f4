' Holds the designer-managed half of a Windows Forms form. It declares the form's labels, combo
' boxes, text boxes, panel and button, plus form-level state: three fonts, two data tables, a
' database helper, a file dialog and working strings. The constructor builds the controls, and
' Dispose releases the component container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmDSInvoiceSet
    Inherits System.Windows.Forms.Form

#Region "Declare--宣告區"
    ''' <summary>
    ''' Holds components that need disposing; Dispose releases it only when it is not Nothing.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Dim mainFont As Font
    Dim mainFont1 As Font
    Dim mainFont2 As Font
    Dim prPrintStr As String = ""
    Dim tbx As New DataTable
    Dim tbx1 As New DataTable
    ''' <summary>
    ''' Starts as Nothing, so any use before assignment would raise a null reference.
    ''' </summary>
    Dim AdoSer As ClassMSDB = Nothing
    Dim cTemp As String = ""
    Dim myfromName As String = ""
    Private ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Lab313 As Label
    Friend WithEvents ComboC324 As ComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents ComboC400 As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents ComboC399 As ComboBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Panel_光貿 As Panel
    Friend WithEvents TxtC394 As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents TxtC393 As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents TxtC395 As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents ComboC418 As ComboBox
    Friend WithEvents Label21 As Label
    Friend WithEvents ComboC417 As ComboBox
    Friend WithEvents Label19 As Label
    Friend WithEvents ComboC416 As ComboBox
    Friend WithEvents Label18 As Label
    Friend WithEvents ComboC420 As ComboBox
    Friend WithEvents Label22 As Label
    Friend WithEvents ComboC421 As ComboBox
    Friend WithEvents Label23 As Label
    Friend WithEvents LabC278_277S As Label
    Friend WithEvents ComboC277S As ComboBox
    Friend WithEvents ComboC278S As ComboBox
    Friend WithEvents CKC279S As CheckBox
    Friend WithEvents Button6 As Button
    Friend WithEvents ComboC423 As ComboBox
    Friend WithEvents Label24 As Label
#End Region

    ''' <summary>
    ''' InitializeComponent must run first, because each WithEvents control field stays Nothing
    ''' until it assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the container throws.
        Try
            ' When disposing is False, the managed container is left alone and only the base
            ' cleanup runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
