<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPassword
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtOld = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtNew = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtNew2 = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 12) : Me.Label1.Size = New System.Drawing.Size(150, 24)
        Me.Label1.Name = "Label1" : Me.Label1.Text = "舊密碼"
        Me.Controls.Add(Me.Label1)
        Me.TxtOld.Location = New System.Drawing.Point(168, 12) : Me.TxtOld.Size = New System.Drawing.Size(150, 24)
        Me.TxtOld.Name = "TxtOld"
        Me.Controls.Add(Me.TxtOld)
        Me.Label2.Location = New System.Drawing.Point(324, 12) : Me.Label2.Size = New System.Drawing.Size(150, 24)
        Me.Label2.Name = "Label2" : Me.Label2.Text = "新密碼"
        Me.Controls.Add(Me.Label2)
        Me.TxtNew.Location = New System.Drawing.Point(12, 42) : Me.TxtNew.Size = New System.Drawing.Size(150, 24)
        Me.TxtNew.Name = "TxtNew"
        Me.Controls.Add(Me.TxtNew)
        Me.Label3.Location = New System.Drawing.Point(168, 42) : Me.Label3.Size = New System.Drawing.Size(150, 24)
        Me.Label3.Name = "Label3" : Me.Label3.Text = "確認新密碼"
        Me.Controls.Add(Me.Label3)
        Me.TxtNew2.Location = New System.Drawing.Point(324, 42) : Me.TxtNew2.Size = New System.Drawing.Size(150, 24)
        Me.TxtNew2.Name = "TxtNew2"
        Me.Controls.Add(Me.TxtNew2)
        Me.cmdOK.Location = New System.Drawing.Point(12, 72) : Me.cmdOK.Size = New System.Drawing.Size(150, 24)
        Me.cmdOK.Name = "cmdOK" : Me.cmdOK.Text = "確定"
        Me.Controls.Add(Me.cmdOK)
        Me.cmdClose.Location = New System.Drawing.Point(168, 72) : Me.cmdClose.Size = New System.Drawing.Size(150, 24)
        Me.cmdClose.Name = "cmdClose" : Me.cmdClose.Text = "關閉"
        Me.Controls.Add(Me.cmdClose)
        Me.ClientSize = New System.Drawing.Size(480, 160)
        Me.Name = "frmPassword"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "變更密碼"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtOld As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtNew As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtNew2 As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
