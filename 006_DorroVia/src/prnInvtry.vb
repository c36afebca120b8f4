' Designer half of a Windows Forms form: the constructor calls InitializeComponent, and Dispose
' releases the designer's component container before the base form's own cleanup. The controls are
' held in WithEvents fields so that Handles clauses can bind their events.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class prnInvtry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any code added to this constructor should follow InitializeComponent, so that the control
    ''' fields are assigned before it uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the container throws.
        Try
            ' disposing is False on the finalizer path, when managed objects must not be touched;
            ' components stays Nothing when no component needed a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each field is Nothing until assigned; Friend access lets other code in the same assembly
    ''' reach the controls.
    ''' </summary>
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabWarehouse As System.Windows.Forms.Label
    Friend WithEvents ComboWarehouse As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboC27 As System.Windows.Forms.ComboBox
    Friend WithEvents lkSort As System.Windows.Forms.LinkLabel
    Friend WithEvents ComboSort As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboA03 As System.Windows.Forms.ComboBox
    Friend WithEvents ckCosts As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabType As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtType As System.Windows.Forms.TextBox
    Friend WithEvents cmdWHAll As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtItem As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtItem2 As System.Windows.Forms.TextBox
    Friend WithEvents ckOrder As System.Windows.Forms.CheckBox
    Friend WithEvents ckItemPS As System.Windows.Forms.CheckBox
    Friend WithEvents ckItemPS1 As System.Windows.Forms.CheckBox
    Friend WithEvents ckImage As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents CkPage As System.Windows.Forms.CheckBox
    Friend WithEvents ckBarCode As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents btnBC As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents panB As System.Windows.Forms.Panel
    Friend WithEvents ckSItemTand As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' A class-level Dim is Private and starts as Nothing.
    ''' </summary>
    Dim cPrnNum As String

    ''' <summary>
    ''' A Const is implicitly Shared, so every instance sees the same fixed value.
    ''' </summary>
    Const nMaxLine As Integer = 31
End Class
