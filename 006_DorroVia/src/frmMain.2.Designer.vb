Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents ToolStrip_X As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TooLExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip_Y As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolCUST As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 開啟ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 關閉ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Toolsmall As System.Windows.Forms.ToolStripButton
    Friend WithEvents TooLEmp As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolFlag As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolSale As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolData As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents AA02 As System.Windows.Forms.PictureBox
    Friend WithEvents AA06 As System.Windows.Forms.Label
    Friend WithEvents AA05 As System.Windows.Forms.Label
    Friend WithEvents AA04 As System.Windows.Forms.Label
    Friend WithEvents LL02 As System.Windows.Forms.Label
    Friend WithEvents LL01 As System.Windows.Forms.PictureBox
    Friend WithEvents AA03 As System.Windows.Forms.Label
    Friend WithEvents ButtonPro4 As System.Windows.Forms.Button
    Friend WithEvents ButtonPrn4 As System.Windows.Forms.Button
    Friend WithEvents PictureBoxGD1 As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonPro3 As System.Windows.Forms.Button
    Friend WithEvents ButtonPro2 As System.Windows.Forms.Button
    Friend WithEvents ButtonPrn2 As System.Windows.Forms.Button
    Friend WithEvents ButtonPro1 As System.Windows.Forms.Button
    Friend WithEvents ButtonPrn3 As System.Windows.Forms.Button
    Friend WithEvents LL12 As System.Windows.Forms.Label
    Friend WithEvents LL11 As System.Windows.Forms.PictureBox
    Friend WithEvents AA07 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolSup As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolUser As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolOUT As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolOption As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolUSale As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolCard As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolDat As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonPro6 As System.Windows.Forms.Button
    Friend WithEvents ButtonPro5 As System.Windows.Forms.Button
    Friend WithEvents ButtonPro0 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label

End Class
