<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainSupplier
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdSupplier = New System.Windows.Forms.Button()
        Me.cmdPurchase0 = New System.Windows.Forms.Button()
        Me.cmdPurchase3 = New System.Windows.Forms.Button()
        Me.cmdPurchase = New System.Windows.Forms.Button()
        Me.cmdPurchaseEn = New System.Windows.Forms.Button()
        Me.cmdOrderToPur = New System.Windows.Forms.Button()
        Me.cmdItemReceived = New System.Windows.Forms.Button()
        Me.cmdItemReceived2 = New System.Windows.Forms.Button()
        Me.cmdItemReturn = New System.Windows.Forms.Button()
        Me.cmdAdvancePay = New System.Windows.Forms.Button()
        Me.cmdAPLIstP2 = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.cmdSupplier.Location = New System.Drawing.Point(12, 12) : Me.cmdSupplier.Size = New System.Drawing.Size(150, 24)
        Me.cmdSupplier.Name = "cmdSupplier" : Me.cmdSupplier.Text = "廠商資料"
        Me.Controls.Add(Me.cmdSupplier)
        Me.cmdPurchase0.Location = New System.Drawing.Point(168, 12) : Me.cmdPurchase0.Size = New System.Drawing.Size(150, 24)
        Me.cmdPurchase0.Name = "cmdPurchase0" : Me.cmdPurchase0.Text = "進貨申購單"
        Me.Controls.Add(Me.cmdPurchase0)
        Me.cmdPurchase3.Location = New System.Drawing.Point(324, 12) : Me.cmdPurchase3.Size = New System.Drawing.Size(150, 24)
        Me.cmdPurchase3.Name = "cmdPurchase3" : Me.cmdPurchase3.Text = "採購單"
        Me.Controls.Add(Me.cmdPurchase3)
        Me.cmdPurchase.Location = New System.Drawing.Point(12, 42) : Me.cmdPurchase.Size = New System.Drawing.Size(150, 24)
        Me.cmdPurchase.Name = "cmdPurchase" : Me.cmdPurchase.Text = "採購單(轉進貨)"
        Me.Controls.Add(Me.cmdPurchase)
        Me.cmdPurchaseEn.Location = New System.Drawing.Point(168, 42) : Me.cmdPurchaseEn.Size = New System.Drawing.Size(150, 24)
        Me.cmdPurchaseEn.Name = "cmdPurchaseEn" : Me.cmdPurchaseEn.Text = "採購單(國外)"
        Me.Controls.Add(Me.cmdPurchaseEn)
        Me.cmdOrderToPur.Location = New System.Drawing.Point(324, 42) : Me.cmdOrderToPur.Size = New System.Drawing.Size(150, 24)
        Me.cmdOrderToPur.Name = "cmdOrderToPur" : Me.cmdOrderToPur.Text = "訂單轉採購"
        Me.Controls.Add(Me.cmdOrderToPur)
        Me.cmdItemReceived.Location = New System.Drawing.Point(12, 72) : Me.cmdItemReceived.Size = New System.Drawing.Size(150, 24)
        Me.cmdItemReceived.Name = "cmdItemReceived" : Me.cmdItemReceived.Text = "商品進貨"
        Me.Controls.Add(Me.cmdItemReceived)
        Me.cmdItemReceived2.Location = New System.Drawing.Point(168, 72) : Me.cmdItemReceived2.Size = New System.Drawing.Size(150, 24)
        Me.cmdItemReceived2.Name = "cmdItemReceived2" : Me.cmdItemReceived2.Text = "商品進貨(現金付清)"
        Me.Controls.Add(Me.cmdItemReceived2)
        Me.cmdItemReturn.Location = New System.Drawing.Point(324, 72) : Me.cmdItemReturn.Size = New System.Drawing.Size(150, 24)
        Me.cmdItemReturn.Name = "cmdItemReturn" : Me.cmdItemReturn.Text = "商品退貨"
        Me.Controls.Add(Me.cmdItemReturn)
        Me.cmdAdvancePay.Location = New System.Drawing.Point(12, 102) : Me.cmdAdvancePay.Size = New System.Drawing.Size(150, 24)
        Me.cmdAdvancePay.Name = "cmdAdvancePay" : Me.cmdAdvancePay.Text = "預付款"
        Me.Controls.Add(Me.cmdAdvancePay)
        Me.cmdAPLIstP2.Location = New System.Drawing.Point(168, 102) : Me.cmdAPLIstP2.Size = New System.Drawing.Size(150, 24)
        Me.cmdAPLIstP2.Name = "cmdAPLIstP2" : Me.cmdAPLIstP2.Text = "應付帳款明細"
        Me.Controls.Add(Me.cmdAPLIstP2)
        Me.cmdClose.Location = New System.Drawing.Point(324, 102) : Me.cmdClose.Size = New System.Drawing.Size(150, 24)
        Me.cmdClose.Name = "cmdClose" : Me.cmdClose.Text = "關閉"
        Me.Controls.Add(Me.cmdClose)
        Me.ClientSize = New System.Drawing.Size(486, 150)
        Me.Name = "frmMainSupplier"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "廠商管理"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents cmdSupplier As System.Windows.Forms.Button
    Friend WithEvents cmdPurchase0 As System.Windows.Forms.Button
    Friend WithEvents cmdPurchase3 As System.Windows.Forms.Button
    Friend WithEvents cmdPurchase As System.Windows.Forms.Button
    Friend WithEvents cmdPurchaseEn As System.Windows.Forms.Button
    Friend WithEvents cmdOrderToPur As System.Windows.Forms.Button
    Friend WithEvents cmdItemReceived As System.Windows.Forms.Button
    Friend WithEvents cmdItemReceived2 As System.Windows.Forms.Button
    Friend WithEvents cmdItemReturn As System.Windows.Forms.Button
    Friend WithEvents cmdAdvancePay As System.Windows.Forms.Button
    Friend WithEvents cmdAPLIstP2 As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
