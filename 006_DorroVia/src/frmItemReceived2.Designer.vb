<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItemReceived2
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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

    Friend WithEvents cmdHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdZero As System.Windows.Forms.ToolStripButton
    Friend WithEvents panMail As System.Windows.Forms.Panel
    Friend WithEvents lblSend As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents btnSMsg As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMail As System.Windows.Forms.TextBox
    Friend WithEvents btnBC As System.Windows.Forms.Button
    Friend WithEvents cmdPAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdprocut As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents LabEditEND As System.Windows.Forms.Label
    Friend WithEvents CheckBoxC30 As System.Windows.Forms.CheckBox
    Friend WithEvents LabC25 As System.Windows.Forms.Label
    Friend WithEvents TxtC25 As System.Windows.Forms.TextBox
    Friend WithEvents Cbarcode As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblC21 As System.Windows.Forms.Label
    Friend WithEvents cmdPurClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrn As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtC22 As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabelEMAIL As System.Windows.Forms.LinkLabel
    Friend WithEvents txtC19 As System.Windows.Forms.TextBox
    Friend WithEvents lblimg As System.Windows.Forms.Label
    Friend WithEvents LKC13 As System.Windows.Forms.LinkLabel
    Friend WithEvents LKC02 As System.Windows.Forms.LinkLabel
    Friend WithEvents ComboC18 As System.Windows.Forms.ComboBox
    Friend WithEvents Ccopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabC18 As System.Windows.Forms.Label
    Friend WithEvents txtC14 As System.Windows.Forms.TextBox
    Friend WithEvents lblC14 As System.Windows.Forms.Label
    Friend WithEvents txtC15 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents TxtTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblC15 As System.Windows.Forms.Label
    Friend WithEvents TxtC13 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC12 As System.Windows.Forms.TextBox
    Friend WithEvents lblC12 As System.Windows.Forms.Label
    Friend WithEvents TxtIn As System.Windows.Forms.TextBox
    Friend WithEvents TxtC09 As System.Windows.Forms.TextBox
    Friend WithEvents lblC13 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxPAY1 As System.Windows.Forms.CheckBox
    Friend WithEvents LabelPAY1 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtC20 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonToOther As System.Windows.Forms.Button
    Friend WithEvents ButtonDeLOther As System.Windows.Forms.Button
    Friend WithEvents Cquest As System.Windows.Forms.ToolStripButton
    Friend WithEvents C04 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C03 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C01Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Unit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C05 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C09 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C08 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C07 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C06 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C01 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents G1Image As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents TxtC04 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents G1D As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents lblC04 As System.Windows.Forms.Label
    Friend WithEvents TxtA01 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtC11 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtC01 As System.Windows.Forms.TextBox
    Friend WithEvents C10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TxtC02 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Amt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents op1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdInput As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents CSelect As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents myRS As System.Windows.Forms.BindingSource
    Friend WithEvents LinkLabelC30 As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ComboA02 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents G2D As System.Windows.Forms.DataGridViewButtonColumn
End Class
