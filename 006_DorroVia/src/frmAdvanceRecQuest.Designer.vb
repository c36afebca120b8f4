<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdvanceRecQuest
    Inherits frmAdvanceQuest

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtC01L = New System.Windows.Forms.TextBox()
        Me.TxtC01R = New System.Windows.Forms.TextBox()
        Me.ComboC03 = New System.Windows.Forms.ComboBox()
        Me.ComboC05 = New System.Windows.Forms.ComboBox()
        Me.txtKW = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.TxtC01L.Location = New System.Drawing.Point(12, 12) : Me.TxtC01L.Size = New System.Drawing.Size(100, 24)
        Me.TxtC01L.Name = "TxtC01L"
        Me.TxtC01R.Location = New System.Drawing.Point(118, 12) : Me.TxtC01R.Size = New System.Drawing.Size(100, 24)
        Me.TxtC01R.Name = "TxtC01R"
        Me.ComboC03.Location = New System.Drawing.Point(224, 12) : Me.ComboC03.Size = New System.Drawing.Size(120, 24)
        Me.ComboC03.Name = "ComboC03" : Me.ComboC03.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC05.Location = New System.Drawing.Point(350, 12) : Me.ComboC05.Size = New System.Drawing.Size(100, 24)
        Me.ComboC05.Name = "ComboC05" : Me.ComboC05.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtKW.Location = New System.Drawing.Point(456, 12) : Me.txtKW.Size = New System.Drawing.Size(100, 24)
        Me.txtKW.Name = "txtKW"
        Me.Button1.Location = New System.Drawing.Point(562, 12) : Me.Button1.Size = New System.Drawing.Size(66, 24)
        Me.Button1.Name = "Button1" : Me.Button1.Text = "查詢"
        Me.DataGridView1.Anchor = CType(15, System.Windows.Forms.AnchorStyles) : Me.DataGridView1.ReadOnly = True : Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Location = New System.Drawing.Point(12, 42) : Me.DataGridView1.Size = New System.Drawing.Size(616, 336)
        Me.DataGridView1.Name = "DataGridView1" : Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ButtonOK.Anchor = CType(6, System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Location = New System.Drawing.Point(12, 386) : Me.ButtonOK.Size = New System.Drawing.Size(110, 24)
        Me.ButtonOK.Name = "ButtonOK" : Me.ButtonOK.Text = "確定"
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.TxtC01L)
        Me.Controls.Add(Me.TxtC01R)
        Me.Controls.Add(Me.ComboC03)
        Me.Controls.Add(Me.ComboC05)
        Me.Controls.Add(Me.txtKW)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ButtonOK)
        Me.Name = "frmAdvanceRecQuest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "預收貨款查詢"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
