Partial Class frmRepair
    Inherits System.Windows.Forms.Form

    Friend WithEvents ComboC05 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboA02 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtC04 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents LabelMSG As System.Windows.Forms.Label
    Friend WithEvents rbCash2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbsu3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbCash3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbCash As System.Windows.Forms.RadioButton
    Friend WithEvents rbsu5 As System.Windows.Forms.RadioButton
    Friend WithEvents rbsu4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbsu2 As System.Windows.Forms.RadioButton
    Friend WithEvents TimerMSG3 As System.Windows.Forms.Timer
    Friend WithEvents rbsu6 As System.Windows.Forms.RadioButton
    Friend WithEvents TimerFIX As System.Windows.Forms.Timer
    Friend WithEvents Link_零用金 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label20X As System.Windows.Forms.Label
    Friend WithEvents TxtC90 As System.Windows.Forms.TextBox
    Friend WithEvents LKC70 As System.Windows.Forms.LinkLabel
    Friend WithEvents LKC03 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents cmdODEn As System.Windows.Forms.Button
    Friend WithEvents cmdOD As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents panOut1 As System.Windows.Forms.Panel
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents LinkOterPay As System.Windows.Forms.LinkLabel
    Friend WithEvents txtC70 As System.Windows.Forms.TextBox
    Friend WithEvents lblC70 As System.Windows.Forms.Label
    Friend WithEvents lblC69 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtC42 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents G2D As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents G2Image As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents C01 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Labelmsg3 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator

End Class
