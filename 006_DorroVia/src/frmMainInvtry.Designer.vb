<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainInvtry
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdItem = New System.Windows.Forms.Button()
        Me.cmdInvtry = New System.Windows.Forms.Button()
        Me.cmdDefOutof = New System.Windows.Forms.Button()
        Me.cmdItemList2 = New System.Windows.Forms.Button()
        Me.cmdItemList8 = New System.Windows.Forms.Button()
        Me.cmdItemList9 = New System.Windows.Forms.Button()
        Me.cmdItemList13 = New System.Windows.Forms.Button()
        Me.cmdItemAddBatch = New System.Windows.Forms.Button()
        Me.cmdItemAddBatch_EZ = New System.Windows.Forms.Button()
        Me.cmdItemDataIn = New System.Windows.Forms.Button()
        Me.cmdItemCus2 = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.cmdItem.Location = New System.Drawing.Point(12, 12) : Me.cmdItem.Size = New System.Drawing.Size(150, 24)
        Me.cmdItem.Name = "cmdItem" : Me.cmdItem.Text = "商品資料"
        Me.Controls.Add(Me.cmdItem)
        Me.cmdInvtry.Location = New System.Drawing.Point(168, 12) : Me.cmdInvtry.Size = New System.Drawing.Size(150, 24)
        Me.cmdInvtry.Name = "cmdInvtry" : Me.cmdInvtry.Text = "庫存表"
        Me.Controls.Add(Me.cmdInvtry)
        Me.cmdDefOutof.Location = New System.Drawing.Point(324, 12) : Me.cmdDefOutof.Size = New System.Drawing.Size(150, 24)
        Me.cmdDefOutof.Name = "cmdDefOutof" : Me.cmdDefOutof.Text = "缺貨表"
        Me.Controls.Add(Me.cmdDefOutof)
        Me.cmdItemList2.Location = New System.Drawing.Point(12, 42) : Me.cmdItemList2.Size = New System.Drawing.Size(150, 24)
        Me.cmdItemList2.Name = "cmdItemList2" : Me.cmdItemList2.Text = "商品銷售統計"
        Me.Controls.Add(Me.cmdItemList2)
        Me.cmdItemList8.Location = New System.Drawing.Point(168, 42) : Me.cmdItemList8.Size = New System.Drawing.Size(150, 24)
        Me.cmdItemList8.Name = "cmdItemList8" : Me.cmdItemList8.Text = "商品清單8"
        Me.Controls.Add(Me.cmdItemList8)
        Me.cmdItemList9.Location = New System.Drawing.Point(324, 42) : Me.cmdItemList9.Size = New System.Drawing.Size(150, 24)
        Me.cmdItemList9.Name = "cmdItemList9" : Me.cmdItemList9.Text = "商品清單9"
        Me.Controls.Add(Me.cmdItemList9)
        Me.cmdItemList13.Location = New System.Drawing.Point(12, 72) : Me.cmdItemList13.Size = New System.Drawing.Size(150, 24)
        Me.cmdItemList13.Name = "cmdItemList13" : Me.cmdItemList13.Text = "商品清單13"
        Me.Controls.Add(Me.cmdItemList13)
        Me.cmdItemAddBatch.Location = New System.Drawing.Point(168, 72) : Me.cmdItemAddBatch.Size = New System.Drawing.Size(150, 24)
        Me.cmdItemAddBatch.Name = "cmdItemAddBatch" : Me.cmdItemAddBatch.Text = "商品批次新增"
        Me.Controls.Add(Me.cmdItemAddBatch)
        Me.cmdItemAddBatch_EZ.Location = New System.Drawing.Point(324, 72) : Me.cmdItemAddBatch_EZ.Size = New System.Drawing.Size(150, 24)
        Me.cmdItemAddBatch_EZ.Name = "cmdItemAddBatch_EZ" : Me.cmdItemAddBatch_EZ.Text = "商品快速新增"
        Me.Controls.Add(Me.cmdItemAddBatch_EZ)
        Me.cmdItemDataIn.Location = New System.Drawing.Point(12, 102) : Me.cmdItemDataIn.Size = New System.Drawing.Size(150, 24)
        Me.cmdItemDataIn.Name = "cmdItemDataIn" : Me.cmdItemDataIn.Text = "商品資料匯入"
        Me.Controls.Add(Me.cmdItemDataIn)
        Me.cmdItemCus2.Location = New System.Drawing.Point(168, 102) : Me.cmdItemCus2.Size = New System.Drawing.Size(150, 24)
        Me.cmdItemCus2.Name = "cmdItemCus2" : Me.cmdItemCus2.Text = "商品客戶價"
        Me.Controls.Add(Me.cmdItemCus2)
        Me.cmdClose.Location = New System.Drawing.Point(324, 102) : Me.cmdClose.Size = New System.Drawing.Size(150, 24)
        Me.cmdClose.Name = "cmdClose" : Me.cmdClose.Text = "關閉"
        Me.Controls.Add(Me.cmdClose)
        Me.ClientSize = New System.Drawing.Size(480, 240)
        Me.Name = "frmMainInvtry"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "庫存管理"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents cmdItem As System.Windows.Forms.Button
    Friend WithEvents cmdInvtry As System.Windows.Forms.Button
    Friend WithEvents cmdDefOutof As System.Windows.Forms.Button
    Friend WithEvents cmdItemList2 As System.Windows.Forms.Button
    Friend WithEvents cmdItemList8 As System.Windows.Forms.Button
    Friend WithEvents cmdItemList9 As System.Windows.Forms.Button
    Friend WithEvents cmdItemList13 As System.Windows.Forms.Button
    Friend WithEvents cmdItemAddBatch As System.Windows.Forms.Button
    Friend WithEvents cmdItemAddBatch_EZ As System.Windows.Forms.Button
    Friend WithEvents cmdItemDataIn As System.Windows.Forms.Button
    Friend WithEvents cmdItemCus2 As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
