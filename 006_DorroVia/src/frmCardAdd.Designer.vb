<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCardAdd
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtCardNo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabBalance = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtValue = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtMemo = New System.Windows.Forms.TextBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 15) : Me.Label1.Size = New System.Drawing.Size(90, 20) : Me.Label1.Name = "Label1" : Me.Label1.Text = "儲值號碼"
        Me.TxtCardNo.Location = New System.Drawing.Point(108, 12) : Me.TxtCardNo.Size = New System.Drawing.Size(200, 24) : Me.TxtCardNo.Name = "TxtCardNo"
        Me.Label2.Location = New System.Drawing.Point(12, 45) : Me.Label2.Size = New System.Drawing.Size(90, 20) : Me.Label2.Name = "Label2" : Me.Label2.Text = "目前餘額"
        Me.LabBalance.Location = New System.Drawing.Point(108, 45) : Me.LabBalance.Size = New System.Drawing.Size(200, 20) : Me.LabBalance.Name = "LabBalance"
        Me.Label3.Location = New System.Drawing.Point(12, 75) : Me.Label3.Size = New System.Drawing.Size(90, 20) : Me.Label3.Name = "Label3" : Me.Label3.Text = "修改為"
        Me.TxtValue.Location = New System.Drawing.Point(108, 72) : Me.TxtValue.Size = New System.Drawing.Size(200, 24) : Me.TxtValue.Name = "TxtValue"
        Me.Label4.Location = New System.Drawing.Point(12, 105) : Me.Label4.Size = New System.Drawing.Size(90, 20) : Me.Label4.Name = "Label4" : Me.Label4.Text = "說明"
        Me.TxtMemo.Location = New System.Drawing.Point(108, 102) : Me.TxtMemo.Size = New System.Drawing.Size(300, 24) : Me.TxtMemo.Name = "TxtMemo"
        Me.ButtonOK.Location = New System.Drawing.Point(108, 138) : Me.ButtonOK.Size = New System.Drawing.Size(110, 24)
        Me.ButtonOK.Name = "ButtonOK" : Me.ButtonOK.Text = "確定"
        Me.ClientSize = New System.Drawing.Size(430, 176)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.TxtCardNo, Me.Label2, Me.LabBalance, Me.Label3, Me.TxtValue, Me.Label4, Me.TxtMemo, Me.ButtonOK})
        Me.Name = "frmCardAdd"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "儲值餘額變更"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtCardNo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabBalance As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtValue As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtMemo As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
End Class
