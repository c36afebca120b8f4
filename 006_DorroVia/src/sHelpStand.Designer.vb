<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sHelpStand
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意：  以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.LKAdd = New System.Windows.Forms.LinkLabel()
        Me.LabMsg2 = New System.Windows.Forms.Label()
        Me.LabMsg1 = New System.Windows.Forms.Label()
        Me.TxtA01 = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LKAdd
        '
        Me.LKAdd.BackColor = System.Drawing.Color.Transparent
        Me.LKAdd.ForeColor = System.Drawing.Color.Black
        Me.LKAdd.LinkColor = System.Drawing.Color.Navy
        Me.LKAdd.Location = New System.Drawing.Point(596, 11)
        Me.LKAdd.Name = "LKAdd"
        Me.LKAdd.Size = New System.Drawing.Size(186, 24)
        Me.LKAdd.TabIndex = 466
        Me.LKAdd.TabStop = True
        Me.LKAdd.Text = "新增架位"
        Me.LKAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabMsg2
        '
        Me.LabMsg2.BackColor = System.Drawing.Color.Transparent
        Me.LabMsg2.ForeColor = System.Drawing.Color.Black
        Me.LabMsg2.Location = New System.Drawing.Point(210, 11)
        Me.LabMsg2.Name = "LabMsg2"
        Me.LabMsg2.Size = New System.Drawing.Size(367, 24)
        Me.LabMsg2.TabIndex = 465
        Me.LabMsg2.Text = "(方式名稱)"
        Me.LabMsg2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabMsg1
        '
        Me.LabMsg1.BackColor = System.Drawing.Color.Transparent
        Me.LabMsg1.ForeColor = System.Drawing.Color.Black
        Me.LabMsg1.Location = New System.Drawing.Point(12, 11)
        Me.LabMsg1.Name = "LabMsg1"
        Me.LabMsg1.Size = New System.Drawing.Size(61, 24)
        Me.LabMsg1.TabIndex = 464
        Me.LabMsg1.Text = "關鍵字"
        Me.LabMsg1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtA01
        '
        Me.TxtA01.ForeColor = System.Drawing.Color.Black
        Me.TxtA01.Location = New System.Drawing.Point(83, 11)
        Me.TxtA01.Name = "TxtA01"
        Me.TxtA01.Size = New System.Drawing.Size(121, 22)
        Me.TxtA01.TabIndex = 462
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.Location = New System.Drawing.Point(15, 40)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(300, 520)
        Me.DataGridView1.TabIndex = 463
        '
        'sHelpStand
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.DorroVia.My.Resources.Resources.Ez_Invtry
        Me.ClientSize = New System.Drawing.Size(794, 571)
        Me.Controls.Add(Me.LKAdd)
        Me.Controls.Add(Me.LabMsg2)
        Me.Controls.Add(Me.LabMsg1)
        Me.Controls.Add(Me.TxtA01)
        Me.Controls.Add(Me.DataGridView1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "sHelpStand"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "選擇架位"
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents myRS As System.Windows.Forms.BindingSource
    Friend WithEvents LKAdd As System.Windows.Forms.LinkLabel
    Friend WithEvents LabMsg2 As System.Windows.Forms.Label
    Friend WithEvents LabMsg1 As System.Windows.Forms.Label
    Friend WithEvents TxtA01 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
End Class
