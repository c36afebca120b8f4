<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPurchase1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.ClientSize = New System.Drawing.Size(640, 468)
        Dim x As Integer = 12
        For Each b As Button In {cmdAdd, cmdUpdate, cmdDelete, cmdPrevious, cmdNext, cmdClose}
            b.Location = New System.Drawing.Point(x, 12) : b.Size = New System.Drawing.Size(90, 26) : x += 96
            Me.Controls.Add(b)
        Next
        Dim y As Integer = 46
        For Each p In {New With {.l = "申購單號", .c = CType(TxtA01, Control)}, New With {.l = "日期", .c = CType(TxtC01, Control)}, New With {.l = "廠商", .c = CType(TxtC02, Control)},
                       New With {.l = "據點", .c = CType(ComboC04, Control)}, New With {.l = "申購人", .c = CType(TxtC08, Control)}, New With {.l = "申購說明", .c = CType(TxtC03, Control)}}
            Me.Controls.Add(New System.Windows.Forms.Label With {.Text = p.l, .Location = New System.Drawing.Point(12, y + 3), .Size = New System.Drawing.Size(80, 20)})
            p.c.Location = New System.Drawing.Point(96, y) : p.c.Size = New System.Drawing.Size(If(p.c Is TxtC03, 520, 200), 24)
            Me.Controls.Add(p.c) : y += 30
        Next
        TxtA01.ReadOnly = True
        ComboC04.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        DataGridView1.Location = New System.Drawing.Point(12, y) : DataGridView1.Size = New System.Drawing.Size(616, 456 - y)
        DataGridView1.Anchor = CType(15, System.Windows.Forms.AnchorStyles)
        Me.Controls.Add(DataGridView1)
        Me.Name = "frmPurchase1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "請購單"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents TxtA01 As New System.Windows.Forms.TextBox With {.Name = "TxtA01"}
    Friend WithEvents TxtC01 As New System.Windows.Forms.TextBox With {.Name = "TxtC01"}
    Friend WithEvents TxtC02 As New System.Windows.Forms.TextBox With {.Name = "TxtC02"}
    Friend WithEvents TxtC03 As New System.Windows.Forms.TextBox With {.Name = "TxtC03"}
    Friend WithEvents TxtC08 As New System.Windows.Forms.TextBox With {.Name = "TxtC08"}
    Friend WithEvents ComboC04 As New System.Windows.Forms.ComboBox With {.Name = "ComboC04"}
    Friend WithEvents DataGridView1 As New System.Windows.Forms.DataGridView With {.Name = "DataGridView1"}
    Friend WithEvents cmdAdd As New System.Windows.Forms.Button With {.Name = "cmdAdd", .Text = "新增"}
    Friend WithEvents cmdUpdate As New System.Windows.Forms.Button With {.Name = "cmdUpdate", .Text = "存檔"}
    Friend WithEvents cmdDelete As New System.Windows.Forms.Button With {.Name = "cmdDelete", .Text = "刪除"}
    Friend WithEvents cmdPrevious As New System.Windows.Forms.Button With {.Name = "cmdPrevious", .Text = "上一筆"}
    Friend WithEvents cmdNext As New System.Windows.Forms.Button With {.Name = "cmdNext", .Text = "下一筆"}
    Friend WithEvents cmdClose As New System.Windows.Forms.Button With {.Name = "cmdClose", .Text = "關閉"}
End Class
