<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainInWork
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdWorkQuest = New System.Windows.Forms.Button()
        Me.cmdWorkList1 = New System.Windows.Forms.Button()
        Me.cmdWorkTime = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.cmdWorkQuest.Location = New System.Drawing.Point(12, 12) : Me.cmdWorkQuest.Size = New System.Drawing.Size(150, 24)
        Me.cmdWorkQuest.Name = "cmdWorkQuest" : Me.cmdWorkQuest.Text = "工作查詢"
        Me.Controls.Add(Me.cmdWorkQuest)
        Me.cmdWorkList1.Location = New System.Drawing.Point(168, 12) : Me.cmdWorkList1.Size = New System.Drawing.Size(150, 24)
        Me.cmdWorkList1.Name = "cmdWorkList1" : Me.cmdWorkList1.Text = "工作明細表"
        Me.Controls.Add(Me.cmdWorkList1)
        Me.cmdWorkTime.Location = New System.Drawing.Point(324, 12) : Me.cmdWorkTime.Size = New System.Drawing.Size(150, 24)
        Me.cmdWorkTime.Name = "cmdWorkTime" : Me.cmdWorkTime.Text = "上下班設定"
        Me.Controls.Add(Me.cmdWorkTime)
        Me.cmdClose.Location = New System.Drawing.Point(12, 42) : Me.cmdClose.Size = New System.Drawing.Size(150, 24)
        Me.cmdClose.Name = "cmdClose" : Me.cmdClose.Text = "關閉"
        Me.Controls.Add(Me.cmdClose)
        Me.ClientSize = New System.Drawing.Size(480, 160)
        Me.Name = "frmMainInWork"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "工作管理"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents cmdWorkQuest As System.Windows.Forms.Button
    Friend WithEvents cmdWorkList1 As System.Windows.Forms.Button
    Friend WithEvents cmdWorkTime As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
