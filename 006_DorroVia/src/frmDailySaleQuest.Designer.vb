<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDailySaleQuest
    Inherits frmQuestList

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtC01L = New System.Windows.Forms.TextBox()
        Me.TxtC01R = New System.Windows.Forms.TextBox()
        Me.txtKW = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ComboA02 = New System.Windows.Forms.ComboBox()
        Me.ComboC37 = New System.Windows.Forms.ComboBox()
        Me.ComboC43 = New System.Windows.Forms.ComboBox()
        Me.ComboC46 = New System.Windows.Forms.ComboBox()
        Me.ComboC52 = New System.Windows.Forms.ComboBox()
        Me.ComboSort = New System.Windows.Forms.ComboBox()
        Me.Linkckad = New System.Windows.Forms.LinkLabel()
        Me.Txtinv = New System.Windows.Forms.TextBox()
        Me.ck1 = New System.Windows.Forms.CheckBox()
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
        Me.ComboC37.Location = New System.Drawing.Point(168, 42) : Me.ComboC37.Size = New System.Drawing.Size(150, 24)
        Me.ComboC37.Name = "ComboC37"
        Me.ComboC43.Location = New System.Drawing.Point(324, 42) : Me.ComboC43.Size = New System.Drawing.Size(150, 24)
        Me.ComboC43.Name = "ComboC43"
        Me.ComboC46.Location = New System.Drawing.Point(480, 42) : Me.ComboC46.Size = New System.Drawing.Size(150, 24)
        Me.ComboC46.Name = "ComboC46"
        Me.ComboC52.Location = New System.Drawing.Point(12, 72) : Me.ComboC52.Size = New System.Drawing.Size(150, 24)
        Me.ComboC52.Name = "ComboC52"
        Me.ComboSort.Location = New System.Drawing.Point(168, 72) : Me.ComboSort.Size = New System.Drawing.Size(150, 24)
        Me.ComboSort.Name = "ComboSort"
        Me.Linkckad.Location = New System.Drawing.Point(324, 72) : Me.Linkckad.Size = New System.Drawing.Size(110, 24)
        Me.Linkckad.Name = "Linkckad" : Me.Linkckad.Text = "Linkckad"
        Me.Txtinv.Location = New System.Drawing.Point(440, 72) : Me.Txtinv.Size = New System.Drawing.Size(150, 24)
        Me.Txtinv.Name = "Txtinv"
        Me.ck1.Location = New System.Drawing.Point(12, 102) : Me.ck1.Size = New System.Drawing.Size(110, 24)
        Me.ck1.Name = "ck1" : Me.ck1.Text = "ck1"
        Me.DataGridView1.Anchor = CType(15, System.Windows.Forms.AnchorStyles) : Me.DataGridView1.ReadOnly = True : Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Location = New System.Drawing.Point(12, 132) : Me.DataGridView1.Size = New System.Drawing.Size(616, 276)
        Me.DataGridView1.Name = "DataGridView1"
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.TxtC01L)
        Me.Controls.Add(Me.TxtC01R)
        Me.Controls.Add(Me.txtKW)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ComboA02)
        Me.Controls.Add(Me.ComboC37)
        Me.Controls.Add(Me.ComboC43)
        Me.Controls.Add(Me.ComboC46)
        Me.Controls.Add(Me.ComboC52)
        Me.Controls.Add(Me.ComboSort)
        Me.Controls.Add(Me.Linkckad)
        Me.Controls.Add(Me.Txtinv)
        Me.Controls.Add(Me.ck1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Name = "frmDailySaleQuest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "銷售單查詢"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents TxtC01L As System.Windows.Forms.TextBox
    Friend WithEvents TxtC01R As System.Windows.Forms.TextBox
    Friend WithEvents txtKW As System.Windows.Forms.TextBox
    Friend WithEvents ComboA02 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboC37 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboC43 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboC46 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboC52 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboSort As System.Windows.Forms.ComboBox
    Friend WithEvents Linkckad As System.Windows.Forms.LinkLabel
    Friend WithEvents Txtinv As System.Windows.Forms.TextBox
    Friend WithEvents ck1 As System.Windows.Forms.CheckBox
End Class
