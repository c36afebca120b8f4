<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConver2
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonS1 = New System.Windows.Forms.RadioButton()
        Me.PanelS1 = New System.Windows.Forms.Panel()
        Me.ButtonS2 = New System.Windows.Forms.RadioButton()
        Me.PanelS2 = New System.Windows.Forms.Panel()
        Me.ButtonS3 = New System.Windows.Forms.RadioButton()
        Me.PanelS3 = New System.Windows.Forms.Panel()
        Me.TextMsg = New System.Windows.Forms.TextBox()
        Me.ButtonSend = New System.Windows.Forms.Button()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.SuspendLayout()
        Me.TextMsg.Location = New System.Drawing.Point(0, 0) : Me.TextMsg.Size = New System.Drawing.Size(500, 120) : Me.TextMsg.Multiline = True
        Me.TextMsg.Name = "TextMsg"
        Me.ButtonSend.Location = New System.Drawing.Point(506, 0) : Me.ButtonSend.Size = New System.Drawing.Size(110, 24)
        Me.ButtonSend.Name = "ButtonSend" : Me.ButtonSend.Text = "送出"
        Me.PanelS1.Controls.Add(Me.TextMsg)
        Me.PanelS1.Controls.Add(Me.ButtonSend)
        Me.DataGridView2.Dock = System.Windows.Forms.DockStyle.Fill : Me.DataGridView2.ReadOnly = True : Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.PanelS2.Controls.Add(Me.DataGridView2)
        Me.DataGridView3.Dock = System.Windows.Forms.DockStyle.Fill : Me.DataGridView3.ReadOnly = True : Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.Name = "DataGridView3"
        Me.PanelS3.Controls.Add(Me.DataGridView3)
        Me.ButtonS1.Location = New System.Drawing.Point(12, 12) : Me.ButtonS1.Size = New System.Drawing.Size(110, 24)
        Me.ButtonS1.Name = "ButtonS1" : Me.ButtonS1.Text = "留言"
        Me.PanelS1.Location = New System.Drawing.Point(12, 42) : Me.PanelS1.Size = New System.Drawing.Size(616, 120)
        Me.PanelS1.Name = "PanelS1"
        Me.ButtonS2.Location = New System.Drawing.Point(12, 168) : Me.ButtonS2.Size = New System.Drawing.Size(110, 24)
        Me.ButtonS2.Name = "ButtonS2" : Me.ButtonS2.Text = "回應"
        Me.PanelS2.Location = New System.Drawing.Point(12, 198) : Me.PanelS2.Size = New System.Drawing.Size(616, 120)
        Me.PanelS2.Name = "PanelS2"
        Me.ButtonS3.Location = New System.Drawing.Point(12, 324) : Me.ButtonS3.Size = New System.Drawing.Size(110, 24)
        Me.ButtonS3.Name = "ButtonS3" : Me.ButtonS3.Text = "紀錄"
        Me.PanelS3.Location = New System.Drawing.Point(12, 354) : Me.PanelS3.Size = New System.Drawing.Size(616, 120)
        Me.PanelS3.Name = "PanelS3"
        Me.ClientSize = New System.Drawing.Size(640, 486)
        Me.Controls.Add(Me.ButtonS1)
        Me.Controls.Add(Me.PanelS1)
        Me.Controls.Add(Me.ButtonS2)
        Me.Controls.Add(Me.PanelS2)
        Me.Controls.Add(Me.ButtonS3)
        Me.Controls.Add(Me.PanelS3)
        Me.Name = "frmConver2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "留言版"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents ButtonS1 As System.Windows.Forms.RadioButton
    Friend WithEvents PanelS1 As System.Windows.Forms.Panel
    Friend WithEvents ButtonS2 As System.Windows.Forms.RadioButton
    Friend WithEvents PanelS2 As System.Windows.Forms.Panel
    Friend WithEvents ButtonS3 As System.Windows.Forms.RadioButton
    Friend WithEvents PanelS3 As System.Windows.Forms.Panel
    Friend WithEvents TextMsg As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSend As System.Windows.Forms.Button
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
End Class
