<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccBackupData
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonRun = New System.Windows.Forms.Button()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        Me.ButtonRun.Location = New System.Drawing.Point(12, 12) : Me.ButtonRun.Size = New System.Drawing.Size(150, 28)
        Me.ButtonRun.Name = "ButtonRun" : Me.ButtonRun.Text = "備份"
        Me.TextBox6.Location = New System.Drawing.Point(12, 48) : Me.TextBox6.Size = New System.Drawing.Size(616, 24) : Me.TextBox6.ReadOnly = True
        Me.TextBox6.Name = "TextBox6"
        Me.Controls.Add(Me.ButtonRun)
        Me.Controls.Add(Me.TextBox6)
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Name = "frmAccBackupData"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "資料備份"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents ButtonRun As System.Windows.Forms.Button
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
End Class
