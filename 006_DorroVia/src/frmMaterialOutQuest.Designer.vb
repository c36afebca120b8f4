<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMaterialOutQuest
    Inherits frmQuestList

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtC01L = New System.Windows.Forms.TextBox()
        Me.TxtC01R = New System.Windows.Forms.TextBox()
        Me.txtKW = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ComboA02 = New System.Windows.Forms.ComboBox()
        Me.ComboC11 = New System.Windows.Forms.ComboBox()
        Me.ComboC08 = New System.Windows.Forms.ComboBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.SuspendLayout()
        Me.TxtC01L.Location = New System.Drawing.Point(12, 12) : Me.TxtC01L.Size = New System.Drawing.Size(150, 24)
        Me.TxtC01L.Name = "TxtC01L"
        Me.Controls.Add(Me.TxtC01L)
        Me.TxtC01R.Location = New System.Drawing.Point(168, 12) : Me.TxtC01R.Size = New System.Drawing.Size(150, 24)
        Me.TxtC01R.Name = "TxtC01R"
        Me.Controls.Add(Me.TxtC01R)
        Me.txtKW.Location = New System.Drawing.Point(324, 12) : Me.txtKW.Size = New System.Drawing.Size(150, 24)
        Me.txtKW.Name = "txtKW"
        Me.Controls.Add(Me.txtKW)
        Me.Button1.Location = New System.Drawing.Point(480, 12) : Me.Button1.Size = New System.Drawing.Size(150, 24)
        Me.Button1.Name = "Button1" : Me.Button1.Text = "查詢"
        Me.Controls.Add(Me.Button1)
        Me.ComboA02.Location = New System.Drawing.Point(12, 42) : Me.ComboA02.Size = New System.Drawing.Size(150, 24)
        Me.ComboA02.Name = "ComboA02" : Me.ComboA02.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Controls.Add(Me.ComboA02)
        Me.ComboC11.Location = New System.Drawing.Point(168, 42) : Me.ComboC11.Size = New System.Drawing.Size(150, 24)
        Me.ComboC11.Name = "ComboC11" : Me.ComboC11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Controls.Add(Me.ComboC11)
        Me.ComboC08.Location = New System.Drawing.Point(324, 42) : Me.ComboC08.Size = New System.Drawing.Size(150, 24)
        Me.ComboC08.Name = "ComboC08" : Me.ComboC08.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Controls.Add(Me.ComboC08)
        Me.DataGridView1.Anchor = CType(15, System.Windows.Forms.AnchorStyles) : Me.DataGridView1.ReadOnly = True : Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Location = New System.Drawing.Point(12, 72) : Me.DataGridView1.Size = New System.Drawing.Size(616, 336)
        Me.DataGridView1.Name = "DataGridView1"
        Me.Controls.Add(Me.DataGridView1)
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Name = "frmMaterialOutQuest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "領料單查詢"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents TxtC01L As System.Windows.Forms.TextBox
    Friend WithEvents TxtC01R As System.Windows.Forms.TextBox
    Friend WithEvents txtKW As System.Windows.Forms.TextBox
    Friend WithEvents ComboA02 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboC11 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboC08 As System.Windows.Forms.ComboBox
End Class
