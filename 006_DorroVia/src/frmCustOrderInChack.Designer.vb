<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustOrderInChack
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtIn = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.Label2.Location = New System.Drawing.Point(12, 12) : Me.Label2.Size = New System.Drawing.Size(110, 24)
        Me.Label2.Name = "Label2"
        Me.TxtIn.Location = New System.Drawing.Point(128, 12) : Me.TxtIn.Size = New System.Drawing.Size(200, 24)
        Me.TxtIn.Name = "TxtIn"
        Me.Label1.Location = New System.Drawing.Point(334, 12) : Me.Label1.Size = New System.Drawing.Size(294, 24)
        Me.Label1.Name = "Label1" : Me.Label1.ForeColor = System.Drawing.Color.DarkRed
        Me.DataGridView1.Location = New System.Drawing.Point(12, 42) : Me.DataGridView1.Size = New System.Drawing.Size(616, 366)
        Me.DataGridView1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True : Me.DataGridView1.AllowUserToAddRows = False : Me.DataGridView1.AllowUserToDeleteRows = False
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtIn)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Name = "frmCustOrderInChack"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "訂單檢查"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtIn As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
End Class
