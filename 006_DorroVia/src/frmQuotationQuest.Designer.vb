<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQuotationQuest
    Inherits frmQuestList

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtC01L = New System.Windows.Forms.TextBox()
        Me.TxtC01R = New System.Windows.Forms.TextBox()
        Me.txtKW = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ComboA02 = New System.Windows.Forms.ComboBox()
        Me.ComboC63 = New System.Windows.Forms.ComboBox()
        Me.ComboC45 = New System.Windows.Forms.ComboBox()
        Me.ComboC58 = New System.Windows.Forms.ComboBox()
        Me.ComboC76 = New System.Windows.Forms.ComboBox()
        Me.ComboSort = New System.Windows.Forms.ComboBox()
        Me.LinkKW = New System.Windows.Forms.LinkLabel()
        Me.Linkckad = New System.Windows.Forms.LinkLabel()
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
        Me.ComboC63.Location = New System.Drawing.Point(168, 42) : Me.ComboC63.Size = New System.Drawing.Size(150, 24)
        Me.ComboC63.Name = "ComboC63" : Me.ComboC63.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Controls.Add(Me.ComboC63)
        Me.ComboC45.Location = New System.Drawing.Point(324, 42) : Me.ComboC45.Size = New System.Drawing.Size(150, 24)
        Me.ComboC45.Name = "ComboC45" : Me.ComboC45.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Controls.Add(Me.ComboC45)
        Me.ComboC58.Location = New System.Drawing.Point(480, 42) : Me.ComboC58.Size = New System.Drawing.Size(150, 24)
        Me.ComboC58.Name = "ComboC58" : Me.ComboC58.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Controls.Add(Me.ComboC58)
        Me.ComboC76.Location = New System.Drawing.Point(12, 72) : Me.ComboC76.Size = New System.Drawing.Size(150, 24)
        Me.ComboC76.Name = "ComboC76" : Me.ComboC76.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Controls.Add(Me.ComboC76)
        Me.ComboSort.Location = New System.Drawing.Point(168, 72) : Me.ComboSort.Size = New System.Drawing.Size(150, 24)
        Me.ComboSort.Name = "ComboSort" : Me.ComboSort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Controls.Add(Me.ComboSort)
        Me.LinkKW.Location = New System.Drawing.Point(324, 72) : Me.LinkKW.Size = New System.Drawing.Size(150, 24)
        Me.LinkKW.Name = "LinkKW" : Me.LinkKW.Text = "關鍵字"
        Me.Controls.Add(Me.LinkKW)
        Me.Linkckad.Location = New System.Drawing.Point(480, 72) : Me.Linkckad.Size = New System.Drawing.Size(150, 24)
        Me.Linkckad.Name = "Linkckad" : Me.Linkckad.Text = "條件"
        Me.Controls.Add(Me.Linkckad)
        Me.DataGridView1.Anchor = CType(15, System.Windows.Forms.AnchorStyles) : Me.DataGridView1.ReadOnly = True : Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Location = New System.Drawing.Point(12, 102) : Me.DataGridView1.Size = New System.Drawing.Size(616, 306)
        Me.DataGridView1.Name = "DataGridView1"
        Me.Controls.Add(Me.DataGridView1)
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Name = "frmQuotationQuest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "報價單查詢"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents TxtC01L As System.Windows.Forms.TextBox
    Friend WithEvents TxtC01R As System.Windows.Forms.TextBox
    Friend WithEvents txtKW As System.Windows.Forms.TextBox
    Friend WithEvents ComboA02 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboC63 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboC45 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboC58 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboC76 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboSort As System.Windows.Forms.ComboBox
    Friend WithEvents LinkKW As System.Windows.Forms.LinkLabel
    Friend WithEvents Linkckad As System.Windows.Forms.LinkLabel
End Class
