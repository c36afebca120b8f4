<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCostFeedbackQuest2
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.txtKW = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CheckC15 = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        Me.txtKW.Location = New System.Drawing.Point(12, 12) : Me.txtKW.Size = New System.Drawing.Size(200, 24) : Me.txtKW.Name = "txtKW"
        Me.Button1.Location = New System.Drawing.Point(218, 12) : Me.Button1.Size = New System.Drawing.Size(80, 24)
        Me.Button1.Name = "Button1" : Me.Button1.Text = "查詢"
        Me.CheckC15.Location = New System.Drawing.Point(310, 12) : Me.CheckC15.Size = New System.Drawing.Size(120, 24)
        Me.CheckC15.Name = "CheckC15" : Me.CheckC15.Text = "已失效"
        Me.DataGridView1.Anchor = CType(15, System.Windows.Forms.AnchorStyles) : Me.DataGridView1.ReadOnly = True : Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Location = New System.Drawing.Point(12, 42) : Me.DataGridView1.Size = New System.Drawing.Size(616, 366)
        Me.DataGridView1.Name = "DataGridView1"
        Me.ButtonOK.Location = New System.Drawing.Point(12, 420) : Me.ButtonOK.Size = New System.Drawing.Size(110, 24)
        Me.ButtonOK.Name = "ButtonOK" : Me.ButtonOK.Text = "確定"
        Me.ClientSize = New System.Drawing.Size(640, 456)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.txtKW)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CheckC15)
        Me.Name = "frmCostFeedbackQuest2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "回饋金查詢"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents txtKW As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CheckC15 As System.Windows.Forms.CheckBox
End Class
