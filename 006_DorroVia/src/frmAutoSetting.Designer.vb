<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutoSetting
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdOption = New System.Windows.Forms.Button()
        Me.cmdOptionPos = New System.Windows.Forms.Button()
        Me.cmdSP2 = New System.Windows.Forms.Button()
        Me.cmdSP3 = New System.Windows.Forms.Button()
        Me.cmdEmployee = New System.Windows.Forms.Button()
        Me.cmdUserStore = New System.Windows.Forms.Button()
        Me.cmdPersonal = New System.Windows.Forms.Button()
        Me.cmdSalesOff = New System.Windows.Forms.Button()
        Me.LabelMsg = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        Me.cmdOption.Location = New System.Drawing.Point(12, 12) : Me.cmdOption.Size = New System.Drawing.Size(110, 24)
        Me.cmdOption.Name = "cmdOption" : Me.cmdOption.Text = "系統設定"
        Me.cmdOptionPos.Location = New System.Drawing.Point(128, 12) : Me.cmdOptionPos.Size = New System.Drawing.Size(110, 24)
        Me.cmdOptionPos.Name = "cmdOptionPos" : Me.cmdOptionPos.Text = "POS設定"
        Me.cmdSP2.Location = New System.Drawing.Point(244, 12) : Me.cmdSP2.Size = New System.Drawing.Size(110, 24)
        Me.cmdSP2.Name = "cmdSP2" : Me.cmdSP2.Text = "商品建立"
        Me.cmdSP3.Location = New System.Drawing.Point(360, 12) : Me.cmdSP3.Size = New System.Drawing.Size(110, 24)
        Me.cmdSP3.Name = "cmdSP3" : Me.cmdSP3.Text = "列印格式"
        Me.cmdEmployee.Location = New System.Drawing.Point(12, 42) : Me.cmdEmployee.Size = New System.Drawing.Size(110, 24)
        Me.cmdEmployee.Name = "cmdEmployee" : Me.cmdEmployee.Text = "員工資料"
        Me.cmdUserStore.Location = New System.Drawing.Point(128, 42) : Me.cmdUserStore.Size = New System.Drawing.Size(110, 24)
        Me.cmdUserStore.Name = "cmdUserStore" : Me.cmdUserStore.Text = "多據點設定"
        Me.cmdPersonal.Location = New System.Drawing.Point(244, 42) : Me.cmdPersonal.Size = New System.Drawing.Size(110, 24)
        Me.cmdPersonal.Name = "cmdPersonal" : Me.cmdPersonal.Text = "更改基本資料"
        Me.cmdSalesOff.Location = New System.Drawing.Point(360, 42) : Me.cmdSalesOff.Size = New System.Drawing.Size(110, 24)
        Me.cmdSalesOff.Name = "cmdSalesOff" : Me.cmdSalesOff.Text = "促銷設定"
        Me.LabelMsg.Location = New System.Drawing.Point(12, 72) : Me.LabelMsg.Size = New System.Drawing.Size(110, 24)
        Me.LabelMsg.Name = "LabelMsg"
        Me.ClientSize = New System.Drawing.Size(500, 148)
        Me.Controls.Add(Me.cmdOption)
        Me.Controls.Add(Me.cmdOptionPos)
        Me.Controls.Add(Me.cmdSP2)
        Me.Controls.Add(Me.cmdSP3)
        Me.Controls.Add(Me.cmdEmployee)
        Me.Controls.Add(Me.cmdUserStore)
        Me.Controls.Add(Me.cmdPersonal)
        Me.Controls.Add(Me.cmdSalesOff)
        Me.Controls.Add(Me.LabelMsg)
        Me.Name = "frmAutoSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "設定精靈"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents cmdOption As System.Windows.Forms.Button
    Friend WithEvents cmdOptionPos As System.Windows.Forms.Button
    Friend WithEvents cmdSP2 As System.Windows.Forms.Button
    Friend WithEvents cmdSP3 As System.Windows.Forms.Button
    Friend WithEvents cmdEmployee As System.Windows.Forms.Button
    Friend WithEvents cmdUserStore As System.Windows.Forms.Button
    Friend WithEvents cmdPersonal As System.Windows.Forms.Button
    Friend WithEvents cmdSalesOff As System.Windows.Forms.Button
    Friend WithEvents LabelMsg As System.Windows.Forms.Label
End Class
