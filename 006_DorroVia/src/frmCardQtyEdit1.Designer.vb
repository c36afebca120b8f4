<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCardQtyEdit1
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtA01 = New System.Windows.Forms.TextBox()
        Me.TxtA02 = New System.Windows.Forms.TextBox()
        Me.TxtA03 = New System.Windows.Forms.TextBox()
        Me.TxtA04 = New System.Windows.Forms.TextBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtTo = New System.Windows.Forms.TextBox()
        Me.LinkNewCustomer = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtQty = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 45) : Me.Label1.Size = New System.Drawing.Size(150, 20) : Me.Label1.Name = "Label1" : Me.Label1.Text = "轉讓給顧客代碼"
        Me.TxtTo.Location = New System.Drawing.Point(168, 42) : Me.TxtTo.Size = New System.Drawing.Size(150, 24) : Me.TxtTo.Name = "TxtTo"
        Me.LinkNewCustomer.Location = New System.Drawing.Point(324, 45) : Me.LinkNewCustomer.Size = New System.Drawing.Size(150, 20) : Me.LinkNewCustomer.Name = "LinkNewCustomer" : Me.LinkNewCustomer.Text = "新增顧客"
        Me.Label2.Location = New System.Drawing.Point(12, 75) : Me.Label2.Size = New System.Drawing.Size(150, 20) : Me.Label2.Name = "Label2" : Me.Label2.Text = "轉讓次數"
        Me.TxtQty.Location = New System.Drawing.Point(168, 72) : Me.TxtQty.Size = New System.Drawing.Size(150, 24) : Me.TxtQty.Name = "TxtQty"
        Me.TxtA01.Location = New System.Drawing.Point(12, 12) : Me.TxtA01.Size = New System.Drawing.Size(150, 24)
        Me.TxtA01.Name = "TxtA01" : Me.TxtA01.ReadOnly = True
        Me.TxtA02.Location = New System.Drawing.Point(168, 12) : Me.TxtA02.Size = New System.Drawing.Size(150, 24)
        Me.TxtA02.Name = "TxtA02" : Me.TxtA02.ReadOnly = True
        Me.TxtA03.Location = New System.Drawing.Point(324, 12) : Me.TxtA03.Size = New System.Drawing.Size(150, 24)
        Me.TxtA03.Name = "TxtA03" : Me.TxtA03.ReadOnly = True
        Me.TxtA04.Location = New System.Drawing.Point(480, 12) : Me.TxtA04.Size = New System.Drawing.Size(150, 24)
        Me.TxtA04.Name = "TxtA04" : Me.TxtA04.ReadOnly = True
        Me.ButtonOK.Location = New System.Drawing.Point(168, 108) : Me.ButtonOK.Size = New System.Drawing.Size(110, 24)
        Me.ButtonOK.Name = "ButtonOK" : Me.ButtonOK.Text = "確定"
        Me.ClientSize = New System.Drawing.Size(640, 146)
        Me.Controls.Add(Me.TxtA01)
        Me.Controls.Add(Me.TxtA02)
        Me.Controls.Add(Me.TxtA03)
        Me.Controls.Add(Me.TxtA04)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.TxtTo, Me.LinkNewCustomer, Me.Label2, Me.TxtQty})
        Me.Name = "frmCardQtyEdit1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "回數券轉讓"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents TxtA01 As System.Windows.Forms.TextBox
    Friend WithEvents TxtA02 As System.Windows.Forms.TextBox
    Friend WithEvents TxtA03 As System.Windows.Forms.TextBox
    Friend WithEvents TxtA04 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtTo As System.Windows.Forms.TextBox
    Friend WithEvents LinkNewCustomer As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtQty As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
End Class
