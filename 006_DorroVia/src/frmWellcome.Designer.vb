<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWellcome
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdOption = New System.Windows.Forms.Button()
        Me.cmdEmployee = New System.Windows.Forms.Button()
        Me.cmdItem = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 12) : Me.Label1.Size = New System.Drawing.Size(150, 24)
        Me.Label1.Name = "Label1" : Me.Label1.Text = "請依序完成以下設定"
        Me.Controls.Add(Me.Label1)
        Me.cmdOption.Location = New System.Drawing.Point(168, 12) : Me.cmdOption.Size = New System.Drawing.Size(150, 24)
        Me.cmdOption.Name = "cmdOption" : Me.cmdOption.Text = "公司資料"
        Me.Controls.Add(Me.cmdOption)
        Me.cmdEmployee.Location = New System.Drawing.Point(324, 12) : Me.cmdEmployee.Size = New System.Drawing.Size(150, 24)
        Me.cmdEmployee.Name = "cmdEmployee" : Me.cmdEmployee.Text = "員工資料"
        Me.Controls.Add(Me.cmdEmployee)
        Me.cmdItem.Location = New System.Drawing.Point(12, 42) : Me.cmdItem.Size = New System.Drawing.Size(150, 24)
        Me.cmdItem.Name = "cmdItem" : Me.cmdItem.Text = "商品資料"
        Me.Controls.Add(Me.cmdItem)
        Me.cmdClose.Location = New System.Drawing.Point(168, 42) : Me.cmdClose.Size = New System.Drawing.Size(150, 24)
        Me.cmdClose.Name = "cmdClose" : Me.cmdClose.Text = "關閉"
        Me.Controls.Add(Me.cmdClose)
        Me.ClientSize = New System.Drawing.Size(480, 160)
        Me.Name = "frmWellcome"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "歡迎使用"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdOption As System.Windows.Forms.Button
    Friend WithEvents cmdEmployee As System.Windows.Forms.Button
    Friend WithEvents cmdItem As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
