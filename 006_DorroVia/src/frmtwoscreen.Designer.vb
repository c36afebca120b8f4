<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmtwoscreen
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxcus = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxall = New System.Windows.Forms.TextBox()
        Me.txtC03 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 12) : Me.Label1.Size = New System.Drawing.Size(150, 24)
        Me.Label1.Name = "Label1" : Me.Label1.Text = "顧客"
        Me.Controls.Add(Me.Label1)
        Me.TextBoxcus.Location = New System.Drawing.Point(168, 12) : Me.TextBoxcus.Size = New System.Drawing.Size(150, 24)
        Me.TextBoxcus.Name = "TextBoxcus"
        Me.Controls.Add(Me.TextBoxcus)
        Me.Label2.Location = New System.Drawing.Point(324, 12) : Me.Label2.Size = New System.Drawing.Size(150, 24)
        Me.Label2.Name = "Label2" : Me.Label2.Text = "應收金額"
        Me.Controls.Add(Me.Label2)
        Me.TextBoxall.Location = New System.Drawing.Point(480, 12) : Me.TextBoxall.Size = New System.Drawing.Size(150, 24)
        Me.TextBoxall.Name = "TextBoxall"
        Me.Controls.Add(Me.TextBoxall)
        Me.txtC03.Location = New System.Drawing.Point(12, 42) : Me.txtC03.Size = New System.Drawing.Size(150, 24)
        Me.txtC03.Name = "txtC03" : Me.txtC03.Multiline = True
        Me.Controls.Add(Me.txtC03)
        Me.ClientSize = New System.Drawing.Size(640, 300)
        Me.Name = "frmtwoscreen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "顧客顯示"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxcus As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxall As System.Windows.Forms.TextBox
    Friend WithEvents txtC03 As System.Windows.Forms.TextBox
End Class
