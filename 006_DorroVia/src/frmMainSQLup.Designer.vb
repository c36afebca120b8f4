<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainSQLup
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelVer = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.LabelVer.Location = New System.Drawing.Point(12, 12) : Me.LabelVer.Size = New System.Drawing.Size(150, 24)
        Me.LabelVer.Name = "LabelVer"
        Me.Controls.Add(Me.LabelVer)
        Me.LinkLabel1.Location = New System.Drawing.Point(168, 12) : Me.LinkLabel1.Size = New System.Drawing.Size(150, 24)
        Me.LinkLabel1.Name = "LinkLabel1" : Me.LinkLabel1.Text = "下載最新版"
        Me.Controls.Add(Me.LinkLabel1)
        Me.cmdClose.Location = New System.Drawing.Point(324, 12) : Me.cmdClose.Size = New System.Drawing.Size(150, 24)
        Me.cmdClose.Name = "cmdClose" : Me.cmdClose.Text = "關閉"
        Me.Controls.Add(Me.cmdClose)
        Me.ClientSize = New System.Drawing.Size(480, 120)
        Me.Name = "frmMainSQLup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "軟體升級"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents LabelVer As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
