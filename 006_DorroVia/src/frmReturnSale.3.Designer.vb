Partial Class frmReturnSale
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmdLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents CSelect As System.Windows.Forms.ToolStripButton
    Friend WithEvents Cquest As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView

    Friend WithEvents G2D As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents G2Image As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtC02 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC04L2 As System.Windows.Forms.Label
    Friend WithEvents TxtC24 As System.Windows.Forms.TextBox
    Friend WithEvents TxtA01 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtC01 As System.Windows.Forms.TextBox
    Friend WithEvents ComboC05 As System.Windows.Forms.ComboBox
    Friend WithEvents TxtIn As System.Windows.Forms.TextBox
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents lbl_B39 As System.Windows.Forms.Label
    Friend WithEvents PrintDocument2 As System.Drawing.Printing.PrintDocument
    Friend WithEvents txtPS As System.Windows.Forms.TextBox
    Friend WithEvents PrintDocument3 As System.Drawing.Printing.PrintDocument
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Txttax3 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtC14 As System.Windows.Forms.TextBox
    Friend WithEvents Labeltax3 As System.Windows.Forms.Label
    Friend WithEvents LabC12 As System.Windows.Forms.Label
    Friend WithEvents TxtC12 As System.Windows.Forms.TextBox
    Friend WithEvents Txttax2 As System.Windows.Forms.TextBox
    Friend WithEvents LabC13 As System.Windows.Forms.Label
    Friend WithEvents TxtC13 As System.Windows.Forms.TextBox
    Friend WithEvents Txttax1 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtC15 As System.Windows.Forms.TextBox
    Friend WithEvents Labeltax2 As System.Windows.Forms.Label
    Friend WithEvents LabC11 As System.Windows.Forms.Label
    Friend WithEvents TxtC11 As System.Windows.Forms.TextBox
    Friend WithEvents Labeltax1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
