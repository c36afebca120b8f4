<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCusomerSalesOffAdd
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboA01 = New System.Windows.Forms.ComboBox()
        Me.rbA03A = New System.Windows.Forms.RadioButton()
        Me.rbA03B = New System.Windows.Forms.RadioButton()
        Me.rbA03C = New System.Windows.Forms.RadioButton()
        Me.rbA03D = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtA02 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboC03 = New System.Windows.Forms.ComboBox()
        Me.TxtC01 = New System.Windows.Forms.TextBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 15) : Me.Label1.Size = New System.Drawing.Size(90, 20) : Me.Label1.Name = "Label1" : Me.Label1.Text = "顧客身份"
        Me.ComboA01.Location = New System.Drawing.Point(108, 12) : Me.ComboA01.Size = New System.Drawing.Size(200, 24) : Me.ComboA01.Name = "ComboA01"
        Me.ComboA01.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.rbA03A.Location = New System.Drawing.Point(12, 44) : Me.rbA03A.Size = New System.Drawing.Size(90, 24) : Me.rbA03A.Name = "rbA03A" : Me.rbA03A.Text = "商品類別"
        Me.rbA03B.Location = New System.Drawing.Point(108, 44) : Me.rbA03B.Size = New System.Drawing.Size(90, 24) : Me.rbA03B.Name = "rbA03B" : Me.rbA03B.Text = "商品"
        Me.rbA03B.Checked = True
        Me.rbA03C.Location = New System.Drawing.Point(204, 44) : Me.rbA03C.Size = New System.Drawing.Size(90, 24) : Me.rbA03C.Name = "rbA03C" : Me.rbA03C.Text = "服務類別"
        Me.rbA03D.Location = New System.Drawing.Point(300, 44) : Me.rbA03D.Size = New System.Drawing.Size(90, 24) : Me.rbA03D.Name = "rbA03D" : Me.rbA03D.Text = "服務"
        Me.Label2.Location = New System.Drawing.Point(12, 77) : Me.Label2.Size = New System.Drawing.Size(90, 20) : Me.Label2.Name = "Label2" : Me.Label2.Text = "代碼"
        Me.TxtA02.Location = New System.Drawing.Point(108, 74) : Me.TxtA02.Size = New System.Drawing.Size(200, 24) : Me.TxtA02.Name = "TxtA02"
        Me.Label3.Location = New System.Drawing.Point(12, 107) : Me.Label3.Size = New System.Drawing.Size(90, 20) : Me.Label3.Name = "Label3" : Me.Label3.Text = "折扣類型/值"
        Me.ComboC03.Location = New System.Drawing.Point(108, 104) : Me.ComboC03.Size = New System.Drawing.Size(90, 24) : Me.ComboC03.Name = "ComboC03"
        Me.ComboC03.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TxtC01.Location = New System.Drawing.Point(204, 104) : Me.TxtC01.Size = New System.Drawing.Size(104, 24) : Me.TxtC01.Name = "TxtC01"
        Me.ButtonOK.Location = New System.Drawing.Point(108, 140) : Me.ButtonOK.Size = New System.Drawing.Size(110, 24)
        Me.ButtonOK.Name = "ButtonOK" : Me.ButtonOK.Text = "確定"
        Me.ClientSize = New System.Drawing.Size(410, 178)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.ComboA01, Me.rbA03A, Me.rbA03B, Me.rbA03C, Me.rbA03D, Me.Label2, Me.TxtA02, Me.Label3, Me.ComboC03, Me.TxtC01, Me.ButtonOK})
        Me.Name = "frmCusomerSalesOffAdd"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "顧客折扣新增"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboA01 As System.Windows.Forms.ComboBox
    Friend WithEvents rbA03A As System.Windows.Forms.RadioButton
    Friend WithEvents rbA03B As System.Windows.Forms.RadioButton
    Friend WithEvents rbA03C As System.Windows.Forms.RadioButton
    Friend WithEvents rbA03D As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtA02 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboC03 As System.Windows.Forms.ComboBox
    Friend WithEvents TxtC01 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
End Class
