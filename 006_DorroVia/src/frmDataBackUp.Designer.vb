<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataBackUp
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.ButtonRun = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.ButtonRun.Location = New System.Drawing.Point(12, 42) : Me.ButtonRun.Size = New System.Drawing.Size(150, 28)
        Me.ButtonRun.Name = "ButtonRun" : Me.ButtonRun.Text = "執行"
        Me.Label1.Location = New System.Drawing.Point(12, 12) : Me.Label1.Size = New System.Drawing.Size(616, 24)
        Me.Label1.Name = "Label1"
        Me.TextBox6.Location = New System.Drawing.Point(12, 78) : Me.TextBox6.Size = New System.Drawing.Size(616, 24) : Me.TextBox6.ReadOnly = True
        Me.TextBox6.Name = "TextBox6"
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.ButtonRun)
        Me.Name = "frmDataBackUp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "資料備份"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonRun As System.Windows.Forms.Button
End Class
