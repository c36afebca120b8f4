<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSaleCode2
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ComboA01 = New System.Windows.Forms.ComboBox()
        Me.txtKW = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.SuspendLayout()
        Me.ComboA01.Location = New System.Drawing.Point(12, 12) : Me.ComboA01.Size = New System.Drawing.Size(150, 24)
        Me.ComboA01.Name = "ComboA01" : Me.ComboA01.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Controls.Add(Me.ComboA01)
        Me.txtKW.Location = New System.Drawing.Point(168, 12) : Me.txtKW.Size = New System.Drawing.Size(150, 24)
        Me.txtKW.Name = "txtKW"
        Me.Controls.Add(Me.txtKW)
        Me.Button1.Location = New System.Drawing.Point(324, 12) : Me.Button1.Size = New System.Drawing.Size(150, 24)
        Me.Button1.Name = "Button1" : Me.Button1.Text = "查詢"
        Me.Controls.Add(Me.Button1)
        Me.cmdClose.Location = New System.Drawing.Point(480, 12) : Me.cmdClose.Size = New System.Drawing.Size(150, 24)
        Me.cmdClose.Name = "cmdClose" : Me.cmdClose.Text = "關閉"
        Me.Controls.Add(Me.cmdClose)
        Me.DataGridView1.Anchor = CType(15, System.Windows.Forms.AnchorStyles) : Me.DataGridView1.ReadOnly = True : Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Location = New System.Drawing.Point(12, 42) : Me.DataGridView1.Size = New System.Drawing.Size(616, 366)
        Me.DataGridView1.Name = "DataGridView1"
        Me.Controls.Add(Me.DataGridView1)
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Name = "frmSaleCode2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "銷售代碼"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents ComboA01 As System.Windows.Forms.ComboBox
    Friend WithEvents txtKW As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
End Class
