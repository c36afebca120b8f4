<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainInvtry
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdItem = New System.Windows.Forms.Button()
        Me.cmdInvtry = New System.Windows.Forms.Button()
        Me.cmdDefOutof = New System.Windows.Forms.Button()
        Me.cmdInvtryChange = New System.Windows.Forms.Button()
        Me.cmdMaterialOut = New System.Windows.Forms.Button()
        Me.cmdMaterialReturn = New System.Windows.Forms.Button()
        Me.cmdTransferMaster = New System.Windows.Forms.Button()
        Me.cmdTransferMaster1 = New System.Windows.Forms.Button()
        Me.cmdBOM = New System.Windows.Forms.Button()
        Me.cmdBOMMaterialOut = New System.Windows.Forms.Button()
        Me.cmdBOMItemReceived = New System.Windows.Forms.Button()
        Me.cmdItemList13 = New System.Windows.Forms.Button()
        Me.cmdItemList2 = New System.Windows.Forms.Button()
        Me.cmdItemList8 = New System.Windows.Forms.Button()
        Me.cmdItemList9 = New System.Windows.Forms.Button()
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
        Me.cmdInvtryChange.Location = New System.Drawing.Point(12, 42) : Me.cmdInvtryChange.Size = New System.Drawing.Size(150, 24)
        Me.cmdInvtryChange.Name = "cmdInvtryChange" : Me.cmdInvtryChange.Text = "庫存調整"
        Me.Controls.Add(Me.cmdInvtryChange)
        Me.cmdMaterialOut.Location = New System.Drawing.Point(168, 42) : Me.cmdMaterialOut.Size = New System.Drawing.Size(150, 24)
        Me.cmdMaterialOut.Name = "cmdMaterialOut" : Me.cmdMaterialOut.Text = "商品出庫"
        Me.Controls.Add(Me.cmdMaterialOut)
        Me.cmdMaterialReturn.Location = New System.Drawing.Point(324, 42) : Me.cmdMaterialReturn.Size = New System.Drawing.Size(150, 24)
        Me.cmdMaterialReturn.Name = "cmdMaterialReturn" : Me.cmdMaterialReturn.Text = "商品入庫"
        Me.Controls.Add(Me.cmdMaterialReturn)
        Me.cmdTransferMaster.Location = New System.Drawing.Point(12, 72) : Me.cmdTransferMaster.Size = New System.Drawing.Size(150, 24)
        Me.cmdTransferMaster.Name = "cmdTransferMaster" : Me.cmdTransferMaster.Text = "庫存(調撥)單"
        Me.Controls.Add(Me.cmdTransferMaster)
        Me.cmdTransferMaster1.Location = New System.Drawing.Point(168, 72) : Me.cmdTransferMaster1.Size = New System.Drawing.Size(150, 24)
        Me.cmdTransferMaster1.Name = "cmdTransferMaster1" : Me.cmdTransferMaster1.Text = "調撥申請單"
        Me.Controls.Add(Me.cmdTransferMaster1)
        Me.cmdBOM.Location = New System.Drawing.Point(324, 72) : Me.cmdBOM.Size = New System.Drawing.Size(150, 24)
        Me.cmdBOM.Name = "cmdBOM" : Me.cmdBOM.Text = "加工單"
        Me.Controls.Add(Me.cmdBOM)
        Me.cmdBOMMaterialOut.Location = New System.Drawing.Point(12, 102) : Me.cmdBOMMaterialOut.Size = New System.Drawing.Size(150, 24)
        Me.cmdBOMMaterialOut.Name = "cmdBOMMaterialOut" : Me.cmdBOMMaterialOut.Text = "加工領料單"
        Me.Controls.Add(Me.cmdBOMMaterialOut)
        Me.cmdBOMItemReceived.Location = New System.Drawing.Point(168, 102) : Me.cmdBOMItemReceived.Size = New System.Drawing.Size(150, 24)
        Me.cmdBOMItemReceived.Name = "cmdBOMItemReceived" : Me.cmdBOMItemReceived.Text = "加工入庫單"
        Me.Controls.Add(Me.cmdBOMItemReceived)
        Me.cmdItemList13.Location = New System.Drawing.Point(324, 102) : Me.cmdItemList13.Size = New System.Drawing.Size(150, 24)
        Me.cmdItemList13.Name = "cmdItemList13" : Me.cmdItemList13.Text = "採購未到貨"
        Me.Controls.Add(Me.cmdItemList13)
        Me.cmdItemList2.Location = New System.Drawing.Point(12, 132) : Me.cmdItemList2.Size = New System.Drawing.Size(150, 24)
        Me.cmdItemList2.Name = "cmdItemList2" : Me.cmdItemList2.Text = "訂單未出貨"
        Me.Controls.Add(Me.cmdItemList2)
        Me.cmdItemList8.Location = New System.Drawing.Point(168, 132) : Me.cmdItemList8.Size = New System.Drawing.Size(150, 24)
        Me.cmdItemList8.Name = "cmdItemList8" : Me.cmdItemList8.Text = "整批收款"
        Me.Controls.Add(Me.cmdItemList8)
        Me.cmdItemList9.Location = New System.Drawing.Point(324, 132) : Me.cmdItemList9.Size = New System.Drawing.Size(150, 24)
        Me.cmdItemList9.Name = "cmdItemList9" : Me.cmdItemList9.Text = "整批付款"
        Me.Controls.Add(Me.cmdItemList9)
        Me.cmdItemAddBatch.Location = New System.Drawing.Point(12, 162) : Me.cmdItemAddBatch.Size = New System.Drawing.Size(150, 24)
        Me.cmdItemAddBatch.Name = "cmdItemAddBatch" : Me.cmdItemAddBatch.Text = "商品批次新增"
        Me.Controls.Add(Me.cmdItemAddBatch)
        Me.cmdItemAddBatch_EZ.Location = New System.Drawing.Point(168, 162) : Me.cmdItemAddBatch_EZ.Size = New System.Drawing.Size(150, 24)
        Me.cmdItemAddBatch_EZ.Name = "cmdItemAddBatch_EZ" : Me.cmdItemAddBatch_EZ.Text = "商品快速新增"
        Me.Controls.Add(Me.cmdItemAddBatch_EZ)
        Me.cmdItemDataIn.Location = New System.Drawing.Point(324, 162) : Me.cmdItemDataIn.Size = New System.Drawing.Size(150, 24)
        Me.cmdItemDataIn.Name = "cmdItemDataIn" : Me.cmdItemDataIn.Text = "售後商品定義表匯入"
        Me.Controls.Add(Me.cmdItemDataIn)
        Me.cmdItemCus2.Location = New System.Drawing.Point(12, 192) : Me.cmdItemCus2.Size = New System.Drawing.Size(150, 24)
        Me.cmdItemCus2.Name = "cmdItemCus2" : Me.cmdItemCus2.Text = "可能重覆顧客"
        Me.Controls.Add(Me.cmdItemCus2)
        Me.cmdClose.Location = New System.Drawing.Point(168, 192) : Me.cmdClose.Size = New System.Drawing.Size(150, 24)
        Me.cmdClose.Name = "cmdClose" : Me.cmdClose.Text = "關閉"
        Me.Controls.Add(Me.cmdClose)
        Me.ClientSize = New System.Drawing.Size(486, 240)
        Me.Name = "frmMainInvtry"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "庫存管理"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents cmdItem As System.Windows.Forms.Button
    Friend WithEvents cmdInvtry As System.Windows.Forms.Button
    Friend WithEvents cmdDefOutof As System.Windows.Forms.Button
    Friend WithEvents cmdInvtryChange As System.Windows.Forms.Button
    Friend WithEvents cmdMaterialOut As System.Windows.Forms.Button
    Friend WithEvents cmdMaterialReturn As System.Windows.Forms.Button
    Friend WithEvents cmdTransferMaster As System.Windows.Forms.Button
    Friend WithEvents cmdTransferMaster1 As System.Windows.Forms.Button
    Friend WithEvents cmdBOM As System.Windows.Forms.Button
    Friend WithEvents cmdBOMMaterialOut As System.Windows.Forms.Button
    Friend WithEvents cmdBOMItemReceived As System.Windows.Forms.Button
    Friend WithEvents cmdItemList13 As System.Windows.Forms.Button
    Friend WithEvents cmdItemList2 As System.Windows.Forms.Button
    Friend WithEvents cmdItemList8 As System.Windows.Forms.Button
    Friend WithEvents cmdItemList9 As System.Windows.Forms.Button
    Friend WithEvents cmdItemAddBatch As System.Windows.Forms.Button
    Friend WithEvents cmdItemAddBatch_EZ As System.Windows.Forms.Button
    Friend WithEvents cmdItemDataIn As System.Windows.Forms.Button
    Friend WithEvents cmdItemCus2 As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
