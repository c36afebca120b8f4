<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMsgIn
    Inherits frmPickList

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtC08 = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtMsg = New System.Windows.Forms.TextBox()
        Me.ButtonSend = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Label2.Location = New System.Drawing.Point(12, 42) : Me.Label2.Size = New System.Drawing.Size(150, 24)
        Me.Label2.Name = "Label2" : Me.Label2.Text = "簡訊內容(最多70字)"
        Me.TxtMsg.Location = New System.Drawing.Point(168, 42) : Me.TxtMsg.Size = New System.Drawing.Size(306, 48) : Me.TxtMsg.Multiline = True
        Me.TxtMsg.Name = "TxtMsg"
        Me.ButtonSend.Location = New System.Drawing.Point(480, 42) : Me.ButtonSend.Size = New System.Drawing.Size(150, 24)
        Me.ButtonSend.Name = "ButtonSend" : Me.ButtonSend.Text = "發送"
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label2, Me.TxtMsg, Me.ButtonSend})
        Me.Label1.Location = New System.Drawing.Point(12, 12) : Me.Label1.Size = New System.Drawing.Size(150, 24)
        Me.Label1.Name = "Label1" : Me.Label1.Text = "電話"
        Me.Controls.Add(Me.Label1)
        Me.TxtC08.Location = New System.Drawing.Point(168, 12) : Me.TxtC08.Size = New System.Drawing.Size(150, 24)
        Me.TxtC08.Name = "TxtC08"
        Me.Controls.Add(Me.TxtC08)
        Me.cmdOK.Location = New System.Drawing.Point(324, 12) : Me.cmdOK.Size = New System.Drawing.Size(150, 24)
        Me.cmdOK.Name = "cmdOK" : Me.cmdOK.Text = "確定"
        Me.Controls.Add(Me.cmdOK)
        Me.cmdClose.Location = New System.Drawing.Point(480, 12) : Me.cmdClose.Size = New System.Drawing.Size(150, 24)
        Me.cmdClose.Name = "cmdClose" : Me.cmdClose.Text = "關閉"
        Me.Controls.Add(Me.cmdClose)
        Me.DataGridView1.Anchor = CType(15, System.Windows.Forms.AnchorStyles) : Me.DataGridView1.ReadOnly = True : Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Location = New System.Drawing.Point(12, 96) : Me.DataGridView1.Size = New System.Drawing.Size(616, 312)
        Me.DataGridView1.Name = "DataGridView1"
        Me.Controls.Add(Me.DataGridView1)
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Name = "frmMsgIn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "簡訊發送"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtC08 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtMsg As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSend As System.Windows.Forms.Button
End Class
