<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class afrmTExcel
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtFile = New System.Windows.Forms.TextBox()
        Me.ButtonUp = New System.Windows.Forms.Button()
        Me.ButtonOpen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.TxtFile.Location = New System.Drawing.Point(12, 12) : Me.TxtFile.Size = New System.Drawing.Size(150, 24)
        Me.TxtFile.Name = "TxtFile"
        Me.ButtonUp.Location = New System.Drawing.Point(168, 12) : Me.ButtonUp.Size = New System.Drawing.Size(110, 24)
        Me.ButtonUp.Name = "ButtonUp" : Me.ButtonUp.Text = "上傳格式檔"
        Me.ButtonOpen.Location = New System.Drawing.Point(284, 12) : Me.ButtonOpen.Size = New System.Drawing.Size(110, 24)
        Me.ButtonOpen.Name = "ButtonOpen" : Me.ButtonOpen.Text = "開啟"
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.TxtFile)
        Me.Controls.Add(Me.ButtonUp)
        Me.Controls.Add(Me.ButtonOpen)
        Me.Name = "afrmTExcel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "列印格式"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents TxtFile As System.Windows.Forms.TextBox
    Friend WithEvents ButtonUp As System.Windows.Forms.Button
    Friend WithEvents ButtonOpen As System.Windows.Forms.Button
End Class
