<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCardMain
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdCardQtyEdit = New System.Windows.Forms.Button()
        Me.cmdCardEditDiff = New System.Windows.Forms.Button()
        Me.cmdPointEditDiff = New System.Windows.Forms.Button()
        Me.cmdCardhankEditDiff = New System.Windows.Forms.Button()
        Me.cmdSMailCard = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.cmdCardQtyEdit.Location = New System.Drawing.Point(12, 12) : Me.cmdCardQtyEdit.Size = New System.Drawing.Size(110, 24)
        Me.cmdCardQtyEdit.Name = "cmdCardQtyEdit" : Me.cmdCardQtyEdit.Text = "回數券餘額修改"
        Me.cmdCardEditDiff.Location = New System.Drawing.Point(128, 12) : Me.cmdCardEditDiff.Size = New System.Drawing.Size(110, 24)
        Me.cmdCardEditDiff.Name = "cmdCardEditDiff" : Me.cmdCardEditDiff.Text = "儲值調整"
        Me.cmdPointEditDiff.Location = New System.Drawing.Point(244, 12) : Me.cmdPointEditDiff.Size = New System.Drawing.Size(110, 24)
        Me.cmdPointEditDiff.Name = "cmdPointEditDiff" : Me.cmdPointEditDiff.Text = "點數調整"
        Me.cmdCardhankEditDiff.Location = New System.Drawing.Point(360, 12) : Me.cmdCardhankEditDiff.Size = New System.Drawing.Size(110, 24)
        Me.cmdCardhankEditDiff.Name = "cmdCardhankEditDiff" : Me.cmdCardhankEditDiff.Text = "回數券調整"
        Me.cmdSMailCard.Location = New System.Drawing.Point(12, 42) : Me.cmdSMailCard.Size = New System.Drawing.Size(110, 24)
        Me.cmdSMailCard.Name = "cmdSMailCard" : Me.cmdSMailCard.Text = "會員簡訊"
        Me.ClientSize = New System.Drawing.Size(500, 148)
        Me.Controls.Add(Me.cmdCardQtyEdit)
        Me.Controls.Add(Me.cmdCardEditDiff)
        Me.Controls.Add(Me.cmdPointEditDiff)
        Me.Controls.Add(Me.cmdCardhankEditDiff)
        Me.Controls.Add(Me.cmdSMailCard)
        Me.Name = "frmCardMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "會員卡"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents cmdCardQtyEdit As System.Windows.Forms.Button
    Friend WithEvents cmdCardEditDiff As System.Windows.Forms.Button
    Friend WithEvents cmdPointEditDiff As System.Windows.Forms.Button
    Friend WithEvents cmdCardhankEditDiff As System.Windows.Forms.Button
    Friend WithEvents cmdSMailCard As System.Windows.Forms.Button
End Class
