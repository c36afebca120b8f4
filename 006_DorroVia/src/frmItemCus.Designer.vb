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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ButtonFind = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 12) : Me.Label1.Size = New System.Drawing.Size(150, 20) : Me.Label1.Name = "Label1" : Me.Label1.Text = "合併的顧客(刪除)"
        Me.Label2.Location = New System.Drawing.Point(284, 12) : Me.Label2.Size = New System.Drawing.Size(150, 20) : Me.Label2.Name = "Label2" : Me.Label2.Text = "併入顧客(保留)"
        Me.ButtonFind.Location = New System.Drawing.Point(128, 92) : Me.ButtonFind.Size = New System.Drawing.Size(150, 24)
        Me.ButtonFind.Name = "ButtonFind" : Me.ButtonFind.Text = "重複顧客查詢"
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.Label2, Me.ButtonFind})
        Me.TxtItem.Location = New System.Drawing.Point(12, 36) : Me.TxtItem.Size = New System.Drawing.Size(150, 24)
        Me.TxtItem.Name = "TxtItem"
        Me.TL.Location = New System.Drawing.Point(12, 62) : Me.TL.Size = New System.Drawing.Size(110, 24)
        Me.TL.Name = "TL"
        Me.TxtItem1.Location = New System.Drawing.Point(284, 36) : Me.TxtItem1.Size = New System.Drawing.Size(150, 24)
        Me.TxtItem1.Name = "TxtItem1"
        Me.TL1.Location = New System.Drawing.Point(284, 62) : Me.TL1.Size = New System.Drawing.Size(110, 24)
        Me.TL1.Name = "TL1"
        Me.ButtonOK.Location = New System.Drawing.Point(12, 92) : Me.ButtonOK.Size = New System.Drawing.Size(110, 24)
        Me.ButtonOK.Name = "ButtonOK" : Me.ButtonOK.Text = "確定"
        Me.ClientSize = New System.Drawing.Size(450, 128)
        Me.Controls.Add(Me.TxtItem)
        Me.Controls.Add(Me.TL)
        Me.Controls.Add(Me.TxtItem1)
        Me.Controls.Add(Me.TL1)
        Me.Controls.Add(Me.ButtonOK)
        Me.Name = "frmItemCus"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "顧客合併"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents TxtItem As System.Windows.Forms.TextBox
    Friend WithEvents TL As System.Windows.Forms.Label
    Friend WithEvents TxtItem1 As System.Windows.Forms.TextBox
    Friend WithEvents TL1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonFind As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
End Class
