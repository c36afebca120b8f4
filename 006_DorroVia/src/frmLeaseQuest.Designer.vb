<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLeaseQuest
    Inherits frmQuestList

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtC01L = New System.Windows.Forms.TextBox()
        Me.TxtC01R = New System.Windows.Forms.TextBox()
        Me.txtKW = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ComboA02 = New System.Windows.Forms.ComboBox()
        Me.ComboC45 = New System.Windows.Forms.ComboBox()
        Me.ComboC63 = New System.Windows.Forms.ComboBox()
        Me.ComboSort = New System.Windows.Forms.ComboBox()
        Me.LinkKW = New System.Windows.Forms.LinkLabel()
        Me.Linkckad = New System.Windows.Forms.LinkLabel()
        Me.ckDate = New System.Windows.Forms.CheckBox()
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
        Me.ComboA02.Location = New System.Drawing.Point(12, 42) : Me.ComboA02.Size = New System.Drawing.Size(150, 24)
        Me.ComboA02.Name = "ComboA02"
        Me.ComboC45.Location = New System.Drawing.Point(168, 42) : Me.ComboC45.Size = New System.Drawing.Size(150, 24)
        Me.ComboC45.Name = "ComboC45"
        Me.ComboC63.Location = New System.Drawing.Point(324, 42) : Me.ComboC63.Size = New System.Drawing.Size(150, 24)
        Me.ComboC63.Name = "ComboC63"
        Me.ComboSort.Location = New System.Drawing.Point(480, 42) : Me.ComboSort.Size = New System.Drawing.Size(150, 24)
        Me.ComboSort.Name = "ComboSort"
        Me.LinkKW.Location = New System.Drawing.Point(12, 72) : Me.LinkKW.Size = New System.Drawing.Size(110, 24)
        Me.LinkKW.Name = "LinkKW" : Me.LinkKW.Text = "LinkKW"
        Me.Linkckad.Location = New System.Drawing.Point(128, 72) : Me.Linkckad.Size = New System.Drawing.Size(110, 24)
        Me.Linkckad.Name = "Linkckad" : Me.Linkckad.Text = "Linkckad"
        Me.ckDate.Location = New System.Drawing.Point(244, 72) : Me.ckDate.Size = New System.Drawing.Size(110, 24)
        Me.ckDate.Name = "ckDate" : Me.ckDate.Text = "ckDate"
        Me.DataGridView1.Anchor = CType(15, System.Windows.Forms.AnchorStyles) : Me.DataGridView1.ReadOnly = True : Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Location = New System.Drawing.Point(12, 102) : Me.DataGridView1.Size = New System.Drawing.Size(616, 306)
        Me.DataGridView1.Name = "DataGridView1"
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.TxtC01L)
        Me.Controls.Add(Me.TxtC01R)
        Me.Controls.Add(Me.txtKW)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ComboA02)
        Me.Controls.Add(Me.ComboC45)
        Me.Controls.Add(Me.ComboC63)
        Me.Controls.Add(Me.ComboSort)
        Me.Controls.Add(Me.LinkKW)
        Me.Controls.Add(Me.Linkckad)
        Me.Controls.Add(Me.ckDate)
        Me.Controls.Add(Me.DataGridView1)
        Me.Name = "frmLeaseQuest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "租賃單查詢"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents TxtC01L As System.Windows.Forms.TextBox
    Friend WithEvents TxtC01R As System.Windows.Forms.TextBox
    Friend WithEvents txtKW As System.Windows.Forms.TextBox
    Friend WithEvents ComboA02 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboC45 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboC63 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboSort As System.Windows.Forms.ComboBox
    Friend WithEvents LinkKW As System.Windows.Forms.LinkLabel
    Friend WithEvents Linkckad As System.Windows.Forms.LinkLabel
    Friend WithEvents ckDate As System.Windows.Forms.CheckBox
End Class
