' Declares a Windows Forms dialog as a designer-managed partial class: its text boxes, labels,
' combo boxes, check boxes, radio buttons, link labels and buttons are held as WithEvents fields
' so event handlers can bind to them by name. The constructor builds the controls, and the Dispose
' override releases the component container before handing off to the base form. Two extra
' members, a string field and an integer constant, sit alongside the controls.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class prnCusomerItemList
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' InitializeComponent must run first so the WithEvents control fields are populated before any
  ''' handler or caller touches them.
  ''' </summary>
  Public Sub New()
    InitializeComponent()
  End Sub

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    ' The Finally block guarantees the base Form disposal still runs even if disposing the
    ' component container throws.
    Try
      ' Components are released only on an explicit Dispose (disposing True) and only when a
      ' container was created.
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  ''' <summary>
  ''' Because these are WithEvents, assigning a new control to a field moves any Handles-bound event
  ''' wiring to it.
  ''' </summary>
  Friend WithEvents TxtC05 As System.Windows.Forms.TextBox
  Friend WithEvents LabC05 As System.Windows.Forms.Label
  Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
  Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
  Friend WithEvents LabC04 As System.Windows.Forms.Label
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents txtC04 As System.Windows.Forms.TextBox
  Friend WithEvents LabWarehouse As System.Windows.Forms.Label
  Friend WithEvents ComboWarehouse As System.Windows.Forms.ComboBox
  Friend WithEvents ckPrnPs As System.Windows.Forms.CheckBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents ComboBoxkind As System.Windows.Forms.ComboBox
  Friend WithEvents ckPrnS As System.Windows.Forms.CheckBox
  Friend WithEvents Label33 As System.Windows.Forms.Label
  Friend WithEvents TxtC02 As System.Windows.Forms.TextBox
  Friend WithEvents lblC02 As System.Windows.Forms.Label
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents Labeltype As System.Windows.Forms.Label
  Friend WithEvents ckCosts As System.Windows.Forms.CheckBox
  Friend WithEvents Button2 As System.Windows.Forms.Button
  Friend WithEvents Button1 As System.Windows.Forms.Button
  Friend WithEvents CkprnTBB005 As System.Windows.Forms.CheckBox
  Friend WithEvents CkMemo As System.Windows.Forms.CheckBox
  Friend WithEvents LinkLabType_IS As System.Windows.Forms.LinkLabel
  Friend WithEvents TxtItemType As System.Windows.Forms.TextBox
  Friend WithEvents Txtitem_combo2 As System.Windows.Forms.TextBox
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents Comboinv As System.Windows.Forms.ComboBox
  Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
  Friend WithEvents TxtCusType As System.Windows.Forms.TextBox
  Friend WithEvents LabC46 As System.Windows.Forms.Label
  Friend WithEvents ComboC46 As System.Windows.Forms.ComboBox
  Friend WithEvents Txtitem2 As System.Windows.Forms.TextBox
  Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
  Friend WithEvents TxtItem As System.Windows.Forms.TextBox
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents TL As System.Windows.Forms.Label

    ''' <summary>
    ''' Per-instance string; it is Nothing until some code assigns it.
    ''' </summary>
    Dim cPrnNum As String
    ''' <summary>
    ''' Compile-time constant fixed at 46 and shared by every instance.
    ''' </summary>
    Const nMaxLine As Integer = 46

End Class
