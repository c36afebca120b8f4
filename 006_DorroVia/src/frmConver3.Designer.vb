<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConver3
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextNote = New System.Windows.Forms.TextBox()
        Me.ButtonReport = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.TextNote.Location = New System.Drawing.Point(12, 140) : Me.TextNote.Size = New System.Drawing.Size(616, 230) : Me.TextNote.Multiline = True
        Me.TextNote.Name = "TextNote"
        Me.ButtonReport.Location = New System.Drawing.Point(12, 380) : Me.ButtonReport.Size = New System.Drawing.Size(150, 28)
        Me.ButtonReport.Name = "ButtonReport" : Me.ButtonReport.Text = "回報給我們"
        Me.Label1.Location = New System.Drawing.Point(12, 42) : Me.Label1.Size = New System.Drawing.Size(616, 90)
        Me.Label1.Name = "Label1"
        Me.TextBox6.Location = New System.Drawing.Point(12, 12) : Me.TextBox6.Size = New System.Drawing.Size(150, 24)
        Me.TextBox6.Name = "TextBox6"
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.TextNote)
        Me.Controls.Add(Me.ButtonReport)
        Me.Name = "frmConver3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "回報"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextNote As System.Windows.Forms.TextBox
    Friend WithEvents ButtonReport As System.Windows.Forms.Button
End Class
