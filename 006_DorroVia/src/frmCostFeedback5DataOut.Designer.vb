<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCostFeedback5DataOut
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CheckC11 = New System.Windows.Forms.CheckBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.CheckC11.Location = New System.Drawing.Point(12, 12) : Me.CheckC11.Size = New System.Drawing.Size(150, 24) : Me.CheckC11.Name = "CheckC11" : Me.CheckC11.Text = "含失效"
        Me.ButtonOK.Location = New System.Drawing.Point(168, 12) : Me.ButtonOK.Size = New System.Drawing.Size(110, 24) : Me.ButtonOK.Name = "ButtonOK" : Me.ButtonOK.Text = "匯出"
        Me.ClientSize = New System.Drawing.Size(290, 48)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.CheckC11, Me.ButtonOK})
        Me.Name = "frmCostFeedback5DataOut"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "匯出"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents CheckC11 As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
End Class
