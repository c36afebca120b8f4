<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainprnSale2
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonS1 = New System.Windows.Forms.RadioButton()
        Me.PanelS1 = New System.Windows.Forms.Panel()
        Me.ButtonSaleALL = New System.Windows.Forms.Button()
        Me.ButtonSaleDetail = New System.Windows.Forms.Button()
        Me.ButtonS2 = New System.Windows.Forms.RadioButton()
        Me.PanelS2 = New System.Windows.Forms.Panel()
        Me.btnCostlist = New System.Windows.Forms.Button()
        Me.btnServiceRank = New System.Windows.Forms.Button()
        Me.btnProfitRank = New System.Windows.Forms.Button()
        Me.ButtonS3 = New System.Windows.Forms.RadioButton()
        Me.PanelS3 = New System.Windows.Forms.Panel()
        Me.btn1080 = New System.Windows.Forms.Button()
        Me.btnTransaction = New System.Windows.Forms.Button()
        Me.ButtonS4 = New System.Windows.Forms.RadioButton()
        Me.PanelS4 = New System.Windows.Forms.Panel()
        Me.btnItemList2 = New System.Windows.Forms.Button()
        Me.btnItemOrderDl_SP = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.ButtonS1.Location = New System.Drawing.Point(12, 12) : Me.ButtonS1.Size = New System.Drawing.Size(150, 24)
        Me.ButtonS1.Name = "ButtonS1" : Me.ButtonS1.Text = "銷售統計" : Me.ButtonS1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Controls.Add(Me.ButtonS1)
        Me.PanelS1.Location = New System.Drawing.Point(12, 42) : Me.PanelS1.Size = New System.Drawing.Size(616, 48)
        Me.PanelS1.Name = "PanelS1"
        Me.Controls.Add(Me.PanelS1)
        Me.ButtonSaleALL.Location = New System.Drawing.Point(12, 12) : Me.ButtonSaleALL.Size = New System.Drawing.Size(150, 24)
        Me.ButtonSaleALL.Name = "ButtonSaleALL" : Me.ButtonSaleALL.Text = "銷售總表"
        Me.PanelS1.Controls.Add(Me.ButtonSaleALL)
        Me.ButtonSaleDetail.Location = New System.Drawing.Point(168, 12) : Me.ButtonSaleDetail.Size = New System.Drawing.Size(150, 24)
        Me.ButtonSaleDetail.Name = "ButtonSaleDetail" : Me.ButtonSaleDetail.Text = "銷售明細"
        Me.PanelS1.Controls.Add(Me.ButtonSaleDetail)
        Me.ButtonS2.Location = New System.Drawing.Point(12, 96) : Me.ButtonS2.Size = New System.Drawing.Size(150, 24)
        Me.ButtonS2.Name = "ButtonS2" : Me.ButtonS2.Text = "排行" : Me.ButtonS2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Controls.Add(Me.ButtonS2)
        Me.PanelS2.Location = New System.Drawing.Point(12, 126) : Me.PanelS2.Size = New System.Drawing.Size(616, 48)
        Me.PanelS2.Name = "PanelS2"
        Me.Controls.Add(Me.PanelS2)
        Me.btnCostlist.Location = New System.Drawing.Point(12, 12) : Me.btnCostlist.Size = New System.Drawing.Size(150, 24)
        Me.btnCostlist.Name = "btnCostlist" : Me.btnCostlist.Text = "顧客消費排行"
        Me.PanelS2.Controls.Add(Me.btnCostlist)
        Me.btnServiceRank.Location = New System.Drawing.Point(168, 12) : Me.btnServiceRank.Size = New System.Drawing.Size(150, 24)
        Me.btnServiceRank.Name = "btnServiceRank" : Me.btnServiceRank.Text = "服務銷售排行"
        Me.PanelS2.Controls.Add(Me.btnServiceRank)
        Me.btnProfitRank.Location = New System.Drawing.Point(324, 12) : Me.btnProfitRank.Size = New System.Drawing.Size(150, 24)
        Me.btnProfitRank.Name = "btnProfitRank" : Me.btnProfitRank.Text = "商品毛利排行"
        Me.PanelS2.Controls.Add(Me.btnProfitRank)
        Me.ButtonS3.Location = New System.Drawing.Point(12, 180) : Me.ButtonS3.Size = New System.Drawing.Size(150, 24)
        Me.ButtonS3.Name = "ButtonS3" : Me.ButtonS3.Text = "時段" : Me.ButtonS3.Appearance = System.Windows.Forms.Appearance.Button
        Me.Controls.Add(Me.ButtonS3)
        Me.PanelS3.Location = New System.Drawing.Point(12, 210) : Me.PanelS3.Size = New System.Drawing.Size(616, 48)
        Me.PanelS3.Name = "PanelS3"
        Me.Controls.Add(Me.PanelS3)
        Me.btn1080.Location = New System.Drawing.Point(12, 12) : Me.btn1080.Size = New System.Drawing.Size(150, 24)
        Me.btn1080.Name = "btn1080" : Me.btn1080.Text = "時段銷售"
        Me.PanelS3.Controls.Add(Me.btn1080)
        Me.btnTransaction.Location = New System.Drawing.Point(168, 12) : Me.btnTransaction.Size = New System.Drawing.Size(150, 24)
        Me.btnTransaction.Name = "btnTransaction" : Me.btnTransaction.Text = "交易明細"
        Me.PanelS3.Controls.Add(Me.btnTransaction)
        Me.ButtonS4.Location = New System.Drawing.Point(12, 264) : Me.ButtonS4.Size = New System.Drawing.Size(150, 24)
        Me.ButtonS4.Name = "ButtonS4" : Me.ButtonS4.Text = "訂單" : Me.ButtonS4.Appearance = System.Windows.Forms.Appearance.Button
        Me.Controls.Add(Me.ButtonS4)
        Me.PanelS4.Location = New System.Drawing.Point(12, 294) : Me.PanelS4.Size = New System.Drawing.Size(616, 48)
        Me.PanelS4.Name = "PanelS4"
        Me.Controls.Add(Me.PanelS4)
        Me.btnItemList2.Location = New System.Drawing.Point(12, 12) : Me.btnItemList2.Size = New System.Drawing.Size(150, 24)
        Me.btnItemList2.Name = "btnItemList2" : Me.btnItemList2.Text = "訂單未出貨"
        Me.PanelS4.Controls.Add(Me.btnItemList2)
        Me.btnItemOrderDl_SP.Location = New System.Drawing.Point(168, 12) : Me.btnItemOrderDl_SP.Size = New System.Drawing.Size(150, 24)
        Me.btnItemOrderDl_SP.Name = "btnItemOrderDl_SP" : Me.btnItemOrderDl_SP.Text = "檢貨列印"
        Me.PanelS4.Controls.Add(Me.btnItemOrderDl_SP)
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Name = "frmMainprnSale2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "銷售報表"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents ButtonS1 As System.Windows.Forms.RadioButton
    Friend WithEvents PanelS1 As System.Windows.Forms.Panel
    Friend WithEvents ButtonSaleALL As System.Windows.Forms.Button
    Friend WithEvents ButtonSaleDetail As System.Windows.Forms.Button
    Friend WithEvents ButtonS2 As System.Windows.Forms.RadioButton
    Friend WithEvents PanelS2 As System.Windows.Forms.Panel
    Friend WithEvents btnCostlist As System.Windows.Forms.Button
    Friend WithEvents btnServiceRank As System.Windows.Forms.Button
    Friend WithEvents btnProfitRank As System.Windows.Forms.Button
    Friend WithEvents ButtonS3 As System.Windows.Forms.RadioButton
    Friend WithEvents PanelS3 As System.Windows.Forms.Panel
    Friend WithEvents btn1080 As System.Windows.Forms.Button
    Friend WithEvents btnTransaction As System.Windows.Forms.Button
    Friend WithEvents ButtonS4 As System.Windows.Forms.RadioButton
    Friend WithEvents PanelS4 As System.Windows.Forms.Panel
    Friend WithEvents btnItemList2 As System.Windows.Forms.Button
    Friend WithEvents btnItemOrderDl_SP As System.Windows.Forms.Button
End Class
