<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class prnPOSset
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelKINDID = New System.Windows.Forms.Label()
        Me.LabelCrlID = New System.Windows.Forms.Label()
        Me.LabelCtrName = New System.Windows.Forms.Label()
        Me.TxtName = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.LabelKINDID.Location = New System.Drawing.Point(12, 12) : Me.LabelKINDID.Size = New System.Drawing.Size(150, 24)
        Me.LabelKINDID.Name = "LabelKINDID"
        Me.Controls.Add(Me.LabelKINDID)
        Me.LabelCrlID.Location = New System.Drawing.Point(168, 12) : Me.LabelCrlID.Size = New System.Drawing.Size(150, 24)
        Me.LabelCrlID.Name = "LabelCrlID"
        Me.Controls.Add(Me.LabelCrlID)
        Me.LabelCtrName.Location = New System.Drawing.Point(324, 12) : Me.LabelCtrName.Size = New System.Drawing.Size(150, 24)
        Me.LabelCtrName.Name = "LabelCtrName"
        Me.Controls.Add(Me.LabelCtrName)
        Me.TxtName.Location = New System.Drawing.Point(12, 42) : Me.TxtName.Size = New System.Drawing.Size(150, 24)
        Me.TxtName.Name = "TxtName"
        Me.Controls.Add(Me.TxtName)
        Me.cmdOK.Location = New System.Drawing.Point(168, 42) : Me.cmdOK.Size = New System.Drawing.Size(150, 24)
        Me.cmdOK.Name = "cmdOK" : Me.cmdOK.Text = "確定"
        Me.Controls.Add(Me.cmdOK)
        Me.cmdClose.Location = New System.Drawing.Point(324, 42) : Me.cmdClose.Size = New System.Drawing.Size(150, 24)
        Me.cmdClose.Name = "cmdClose" : Me.cmdClose.Text = "關閉"
        Me.Controls.Add(Me.cmdClose)
        Me.ClientSize = New System.Drawing.Size(480, 160)
        Me.Name = "prnPOSset"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "按鍵設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents LabelKINDID As System.Windows.Forms.Label
    Friend WithEvents LabelCrlID As System.Windows.Forms.Label
    Friend WithEvents LabelCtrName As System.Windows.Forms.Label
    Friend WithEvents TxtName As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
