<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItemCus
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtItem = New System.Windows.Forms.TextBox()
        Me.TL = New System.Windows.Forms.Label()
        Me.TxtItem1 = New System.Windows.Forms.TextBox()
        Me.TL1 = New System.Windows.Forms.Label()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.TxtItem.Location = New System.Drawing.Point(12, 12) : Me.TxtItem.Size = New System.Drawing.Size(150, 24)
        Me.TxtItem.Name = "TxtItem"
        Me.TL.Location = New System.Drawing.Point(168, 12) : Me.TL.Size = New System.Drawing.Size(110, 24)
        Me.TL.Name = "TL"
        Me.TxtItem1.Location = New System.Drawing.Point(284, 12) : Me.TxtItem1.Size = New System.Drawing.Size(150, 24)
        Me.TxtItem1.Name = "TxtItem1"
        Me.TL1.Location = New System.Drawing.Point(440, 12) : Me.TL1.Size = New System.Drawing.Size(110, 24)
        Me.TL1.Name = "TL1"
        Me.ButtonOK.Location = New System.Drawing.Point(12, 42) : Me.ButtonOK.Size = New System.Drawing.Size(110, 24)
        Me.ButtonOK.Name = "ButtonOK" : Me.ButtonOK.Text = "確定"
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.TxtItem)
        Me.Controls.Add(Me.TL)
        Me.Controls.Add(Me.TxtItem1)
        Me.Controls.Add(Me.TL1)
        Me.Controls.Add(Me.ButtonOK)
        Me.Name = "frmItemCus"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "顧客商品"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents TxtItem As System.Windows.Forms.TextBox
    Friend WithEvents TL As System.Windows.Forms.Label
    Friend WithEvents TxtItem1 As System.Windows.Forms.TextBox
    Friend WithEvents TL1 As System.Windows.Forms.Label
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
End Class
