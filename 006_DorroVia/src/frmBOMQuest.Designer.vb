<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBOMQuest
    Inherits frmQuestList

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtC01L = New System.Windows.Forms.TextBox()
        Me.TxtC01R = New System.Windows.Forms.TextBox()
        Me.txtKW = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ComboC06 = New System.Windows.Forms.ComboBox()
        Me.ComboC09 = New System.Windows.Forms.ComboBox()
        Me.ComboC32 = New System.Windows.Forms.ComboBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.SuspendLayout()
        Me.TxtC01L.Location = New System.Drawing.Point(12, 12) : Me.TxtC01L.Size = New System.Drawing.Size(150, 24)
        Me.TxtC01L.Name = "TxtC01L"
        Me.TxtC01R.Location = New System.Drawing.Point(168, 12) : Me.TxtC01R.Size = New System.Drawing.Size(150, 24)
        Me.TxtC01R.Name = "TxtC01R"
        Me.txtKW.Location = New System.Drawing.Point(324, 12) : Me.txtKW.Size = New System.Drawing.Size(150, 24)
        Me.txtKW.Name = "txtKW"
        Me.Button1.Location = New System.Drawing.Point(480, 12) : Me.Button1.Size = New System.Drawing.Size(110, 24)
        Me.Button1.Name = "Button1" : Me.Button1.Text = "Button1"
        Me.ComboC06.Location = New System.Drawing.Point(12, 42) : Me.ComboC06.Size = New System.Drawing.Size(150, 24)
        Me.ComboC06.Name = "ComboC06"
        Me.ComboC09.Location = New System.Drawing.Point(168, 42) : Me.ComboC09.Size = New System.Drawing.Size(150, 24)
        Me.ComboC09.Name = "ComboC09"
        Me.ComboC32.Location = New System.Drawing.Point(324, 42) : Me.ComboC32.Size = New System.Drawing.Size(150, 24)
        Me.ComboC32.Name = "ComboC32"
        Me.DataGridView1.Anchor = CType(15, System.Windows.Forms.AnchorStyles) : Me.DataGridView1.ReadOnly = True : Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Location = New System.Drawing.Point(12, 72) : Me.DataGridView1.Size = New System.Drawing.Size(616, 336)
        Me.DataGridView1.Name = "DataGridView1"
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.TxtC01L)
        Me.Controls.Add(Me.TxtC01R)
        Me.Controls.Add(Me.txtKW)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ComboC06)
        Me.Controls.Add(Me.ComboC09)
        Me.Controls.Add(Me.ComboC32)
        Me.Controls.Add(Me.DataGridView1)
        Me.Name = "frmBOMQuest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "BOM查詢"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents TxtC01L As System.Windows.Forms.TextBox
    Friend WithEvents TxtC01R As System.Windows.Forms.TextBox
    Friend WithEvents txtKW As System.Windows.Forms.TextBox
    Friend WithEvents ComboC06 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboC09 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboC32 As System.Windows.Forms.ComboBox
End Class
