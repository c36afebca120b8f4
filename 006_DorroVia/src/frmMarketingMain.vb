' Holds the designer-managed part of a marketing Windows Forms form: control fields, a few public
' and private state fields, a constructor that builds the controls, and a Dispose override that
' frees them.
Option Strict Off

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMarketingMain
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls with Handles clauses.
    ''' </summary>
    Friend WithEvents ComboC804 As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents LabC909_1 As System.Windows.Forms.Label
    Friend WithEvents LabC909_2 As System.Windows.Forms.Label
    Friend WithEvents TxtC909 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label

    Public gy1 As String = ""
    Public can_use1 As Boolean = True
    Private LOAD_EMAIL_SEND As Boolean = False
    Private LOAD_EMAIL_LOG As Boolean = False
    Private LOAD_EMAIL_TRN As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first so the control fields are set before the form is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is always disposed, even if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
