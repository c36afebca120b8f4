' Declares the designer half of a Windows Forms dialog. It holds the control fields, a set of
' private settings fields with defaults, a constructor that builds the controls, and a Dispose
' override that frees the component container before the base form cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class prnItemOrderDl_SP
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets any method with a matching Handles clause receive these controls'
    ''' events, and assigning a new control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ComboDate As System.Windows.Forms.ComboBox
    Friend WithEvents LabC63 As System.Windows.Forms.Label
    Friend WithEvents ComboC63 As System.Windows.Forms.ComboBox
    Friend WithEvents ckPuC55 As System.Windows.Forms.CheckBox
    Friend WithEvents TxtItem As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TL As System.Windows.Forms.Label
    Friend WithEvents LabC As System.Windows.Forms.Label
    Friend WithEvents TxtC As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboEmp As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboC44 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboC45 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtDay2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtDay1 As System.Windows.Forms.TextBox
    Friend WithEvents ComboStore As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents ckstand As System.Windows.Forms.CheckBox
    Friend WithEvents CkItemcode As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Ckpro As System.Windows.Forms.CheckBox
    Friend WithEvents ComboType As System.Windows.Forms.ComboBox
    Friend WithEvents LabType As System.Windows.Forms.Label

    ''' <summary>
    ''' Apart from cPrnNum, which starts as Nothing, these fields get defaults at construction, so
    ''' they hold defined values before any other member sets them.
    ''' </summary>
    Private cPrnNum As String
    Private nMaxLine As Integer = 42
    Private showmsg1 As Boolean = False
    Private myfrmName As String = ""

    Private mystr單號_in As String = ""
    Private myWHID As String = ""
    Private ckBuy_b As Boolean = False
    Private ckPuC55_b As Boolean = False

    Private ckCosts_b As Boolean = False
    Private CkGp_b As Boolean = False
    Private ckTip_b As Boolean = False
    Private ckPrice_b As Boolean = False

    ''' <summary>
    ''' The controls are created inside InitializeComponent, so any constructor code that uses them
    ''' must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even when components.Dispose throws.
        Try
            ' When disposing is False, the managed components are left alone. The IsNot Nothing
            ' check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
