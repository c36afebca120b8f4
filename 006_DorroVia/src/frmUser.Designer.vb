<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUser
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdUserWH = New System.Windows.Forms.Button()
        Me.cmdUserStoreOption2 = New System.Windows.Forms.Button()
        Me.cmdPersonalInformation = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.cmdUserWH.Location = New System.Drawing.Point(12, 12) : Me.cmdUserWH.Size = New System.Drawing.Size(150, 24)
        Me.cmdUserWH.Name = "cmdUserWH" : Me.cmdUserWH.Text = "多據點管理"
        Me.Controls.Add(Me.cmdUserWH)
        Me.cmdUserStoreOption2.Location = New System.Drawing.Point(168, 12) : Me.cmdUserStoreOption2.Size = New System.Drawing.Size(150, 24)
        Me.cmdUserStoreOption2.Name = "cmdUserStoreOption2" : Me.cmdUserStoreOption2.Text = "多據點設定"
        Me.Controls.Add(Me.cmdUserStoreOption2)
        Me.cmdPersonalInformation.Location = New System.Drawing.Point(324, 12) : Me.cmdPersonalInformation.Size = New System.Drawing.Size(150, 24)
        Me.cmdPersonalInformation.Name = "cmdPersonalInformation" : Me.cmdPersonalInformation.Text = "更改基本資料"
        Me.Controls.Add(Me.cmdPersonalInformation)
        Me.cmdClose.Location = New System.Drawing.Point(12, 42) : Me.cmdClose.Size = New System.Drawing.Size(150, 24)
        Me.cmdClose.Name = "cmdClose" : Me.cmdClose.Text = "關閉"
        Me.Controls.Add(Me.cmdClose)
        Me.ClientSize = New System.Drawing.Size(480, 160)
        Me.Name = "frmUser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "帳號設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents cmdUserWH As System.Windows.Forms.Button
    Friend WithEvents cmdUserStoreOption2 As System.Windows.Forms.Button
    Friend WithEvents cmdPersonalInformation As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
