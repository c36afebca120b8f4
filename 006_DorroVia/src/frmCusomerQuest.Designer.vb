<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCusomerQuest
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.DataGridView1.Anchor = CType(15, System.Windows.Forms.AnchorStyles) : Me.DataGridView1.ReadOnly = True : Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Location = New System.Drawing.Point(12, 128) : Me.DataGridView1.Size = New System.Drawing.Size(716, 324)
        Me.DataGridView1.Name = "DataGridView1"
        Me.ButtonOK.Location = New System.Drawing.Point(12, 464) : Me.ButtonOK.Size = New System.Drawing.Size(110, 24) : Me.ButtonOK.Anchor = CType(6, System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Name = "ButtonOK" : Me.ButtonOK.Text = "確定"
        ' The search conditions above the grid: three rows of four titled boxes, then the birthday, spend and date ranges and 查詢.
        Dim boxes() As System.Windows.Forms.Control = {txtKW, TxtA01L, TxtC08, TxtC07, TxtC02, TxtC01, ComboC24, TxtC17, TxtC15, TxtC20, ComboC42, ComboC32}
        Dim titles() As String = {"關鍵字 <┘", "顧客代碼", "行動電話", "住宅(電)", "姓名", "卡號", "服務人員", "自行編號", "地址", "備註", "身份類別", "狀態"}
        For i As Integer = 0 To boxes.Length - 1
            Me.Controls.Add(New System.Windows.Forms.Label With {.Text = titles(i), .Location = New System.Drawing.Point(12 + (i Mod 4) * 180, 15 + (i \ 4) * 28), .Size = New System.Drawing.Size(64, 20)})
            boxes(i).Location = New System.Drawing.Point(76 + (i Mod 4) * 180, 12 + (i \ 4) * 28) : boxes(i).Size = New System.Drawing.Size(110, 22)
        Next
        Me.Controls.AddRange(boxes)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {
            New System.Windows.Forms.Label With {.Text = "生日[01/31]", .Location = New System.Drawing.Point(12, 99), .Size = New System.Drawing.Size(64, 20)},
            TxtC04L, TxtC04R, LinkLabel2, txtC35L, txtC35R, ckDate, txtD1, txtD2, Button5,
            New System.Windows.Forms.Label With {.Text = "~", .Location = New System.Drawing.Point(126, 99), .Size = New System.Drawing.Size(12, 20)},
            New System.Windows.Forms.Label With {.Text = "~", .Location = New System.Drawing.Point(306, 99), .Size = New System.Drawing.Size(12, 20)},
            New System.Windows.Forms.Label With {.Text = "~", .Location = New System.Drawing.Point(532, 99), .Size = New System.Drawing.Size(12, 20)}})
        Me.ClientSize = New System.Drawing.Size(740, 500)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ButtonOK)
        Me.Name = "frmCusomerQuest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "顧客查詢"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents txtKW As New System.Windows.Forms.TextBox With {.Name = "txtKW"}
    Friend WithEvents TxtA01L As New System.Windows.Forms.TextBox With {.Name = "TxtA01L"}
    Friend WithEvents TxtC08 As New System.Windows.Forms.TextBox With {.Name = "TxtC08"}
    Friend WithEvents TxtC07 As New System.Windows.Forms.TextBox With {.Name = "TxtC07"}
    Friend WithEvents TxtC02 As New System.Windows.Forms.TextBox With {.Name = "TxtC02"}
    Friend WithEvents TxtC01 As New System.Windows.Forms.TextBox With {.Name = "TxtC01"}
    Friend WithEvents ComboC24 As New System.Windows.Forms.ComboBox With {.Name = "ComboC24", .DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList}
    Friend WithEvents TxtC17 As New System.Windows.Forms.TextBox With {.Name = "TxtC17"}
    Friend WithEvents TxtC15 As New System.Windows.Forms.TextBox With {.Name = "TxtC15"}
    Friend WithEvents TxtC20 As New System.Windows.Forms.TextBox With {.Name = "TxtC20"}
    Friend WithEvents ComboC42 As New System.Windows.Forms.ComboBox With {.Name = "ComboC42", .DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList}
    Friend WithEvents ComboC32 As New System.Windows.Forms.ComboBox With {.Name = "ComboC32", .DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList}
    Friend WithEvents TxtC04L As New System.Windows.Forms.TextBox With {.Name = "TxtC04L", .Location = New System.Drawing.Point(76, 96), .Size = New System.Drawing.Size(50, 22)}
    Friend WithEvents TxtC04R As New System.Windows.Forms.TextBox With {.Name = "TxtC04R", .Location = New System.Drawing.Point(138, 96), .Size = New System.Drawing.Size(50, 22)}
    Friend WithEvents LinkLabel2 As New System.Windows.Forms.LinkLabel With {.Name = "LinkLabel2", .Text = "累計消費金", .Location = New System.Drawing.Point(192, 99), .Size = New System.Drawing.Size(64, 20)}
    Friend WithEvents txtC35L As New System.Windows.Forms.TextBox With {.Name = "txtC35L", .Location = New System.Drawing.Point(256, 96), .Size = New System.Drawing.Size(50, 22)}
    Friend WithEvents txtC35R As New System.Windows.Forms.TextBox With {.Name = "txtC35R", .Location = New System.Drawing.Point(318, 96), .Size = New System.Drawing.Size(50, 22)}
    Friend WithEvents ckDate As New System.Windows.Forms.CheckBox With {.Name = "ckDate", .Text = "建立日期", .Location = New System.Drawing.Point(372, 97), .Size = New System.Drawing.Size(76, 22)}
    Friend WithEvents txtD1 As New System.Windows.Forms.TextBox With {.Name = "txtD1", .Location = New System.Drawing.Point(448, 96), .Size = New System.Drawing.Size(84, 22)}
    Friend WithEvents txtD2 As New System.Windows.Forms.TextBox With {.Name = "txtD2", .Location = New System.Drawing.Point(544, 96), .Size = New System.Drawing.Size(84, 22)}
    Friend WithEvents Button5 As New System.Windows.Forms.Button With {.Name = "Button5", .Text = "查詢", .Location = New System.Drawing.Point(642, 95), .Size = New System.Drawing.Size(86, 24)}
End Class
