<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sHelpSEL
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.LabMsg1 = New System.Windows.Forms.Label()
        Me.TxtA01 = New System.Windows.Forms.TextBox()
        Me.LabMsg2 = New System.Windows.Forms.Label()
        Me.LKAdd = New System.Windows.Forms.LinkLabel()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.Location = New System.Drawing.Point(2, 38)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(300, 520)
        Me.DataGridView1.TabIndex = 48
        '
        'LabMsg1
        '
        Me.LabMsg1.BackColor = System.Drawing.Color.Transparent
        Me.LabMsg1.ForeColor = System.Drawing.Color.Black
        Me.LabMsg1.Location = New System.Drawing.Point(8, 9)
        Me.LabMsg1.Name = "LabMsg1"
        Me.LabMsg1.Size = New System.Drawing.Size(61, 24)
        Me.LabMsg1.TabIndex = 419
        Me.LabMsg1.Text = "關鍵字"
        Me.LabMsg1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtA01
        '
        Me.TxtA01.ForeColor = System.Drawing.Color.Black
        Me.TxtA01.Location = New System.Drawing.Point(79, 9)
        Me.TxtA01.Name = "TxtA01"
        Me.TxtA01.Size = New System.Drawing.Size(121, 22)
        Me.TxtA01.TabIndex = 0
        '
        'LabMsg2
        '
        Me.LabMsg2.BackColor = System.Drawing.Color.Transparent
        Me.LabMsg2.ForeColor = System.Drawing.Color.Black
        Me.LabMsg2.Location = New System.Drawing.Point(206, 9)
        Me.LabMsg2.Name = "LabMsg2"
        Me.LabMsg2.Size = New System.Drawing.Size(367, 24)
        Me.LabMsg2.TabIndex = 420
        Me.LabMsg2.Text = "(方式名稱)"
        Me.LabMsg2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LKAdd
        '
        Me.LKAdd.BackColor = System.Drawing.Color.Transparent
        Me.LKAdd.ForeColor = System.Drawing.Color.Black
        Me.LKAdd.LinkColor = System.Drawing.Color.Navy
        Me.LKAdd.Location = New System.Drawing.Point(592, 9)
        Me.LKAdd.Name = "LKAdd"
        Me.LKAdd.Size = New System.Drawing.Size(186, 24)
        Me.LKAdd.TabIndex = 461
        Me.LKAdd.TabStop = True
        Me.LKAdd.Text = "平均成本"
        Me.LKAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LKAdd.Visible = False
        '
        'sHelpSEL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.DorroVia.My.Resources.Resources.Ez_Invtry
        Me.ClientSize = New System.Drawing.Size(790, 567)
        Me.Controls.Add(Me.LKAdd)
        Me.Controls.Add(Me.LabMsg2)
        Me.Controls.Add(Me.LabMsg1)
        Me.Controls.Add(Me.TxtA01)
        Me.Controls.Add(Me.DataGridView1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "sHelpSEL"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "sHelpSEL"
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents myRS As System.Windows.Forms.BindingSource
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents LabMsg1 As System.Windows.Forms.Label
    Friend WithEvents TxtA01 As System.Windows.Forms.TextBox
    Friend WithEvents LabMsg2 As System.Windows.Forms.Label
    Friend WithEvents LKAdd As System.Windows.Forms.LinkLabel
End Class
