Partial Class frmLease
    Inherits System.Windows.Forms.Form


    Friend WithEvents Ccopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrn As System.Windows.Forms.ToolStripButton
    Friend WithEvents CReport As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDeptInput As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdInput As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdprocut As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdsercut As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabelOUTNAME As System.Windows.Forms.Label
    Friend WithEvents cmdItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtPS As System.Windows.Forms.TextBox
    Friend WithEvents lKC705C As System.Windows.Forms.LinkLabel
    Friend WithEvents TimerMSG As System.Windows.Forms.Timer
    Friend WithEvents panOut As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtOutD As System.Windows.Forms.TextBox
    Friend WithEvents PanelCA2 As System.Windows.Forms.Panel
    Friend WithEvents PanelCA As System.Windows.Forms.Panel
    Friend WithEvents cmdPAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents myRS As System.Windows.Forms.BindingSource
    Friend WithEvents TxtC04Card As System.Windows.Forms.TextBox
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents TxtC77 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC43 As System.Windows.Forms.TextBox
    Friend WithEvents LabelC05 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PanelC108 As System.Windows.Forms.Panel
    Friend WithEvents txtC72 As System.Windows.Forms.TextBox
    Friend WithEvents LabC59 As System.Windows.Forms.Label
    Friend WithEvents txtC73 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC60 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TxtC59 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC62 As System.Windows.Forms.TextBox
    Friend WithEvents linkC59 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblC59 As System.Windows.Forms.Label
    Friend WithEvents linkC60 As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelC60 As System.Windows.Forms.Label
    Friend WithEvents LabC77 As System.Windows.Forms.Label
    Friend WithEvents txtC68 As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents linkP As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtC04L As System.Windows.Forms.LinkLabel
    Friend WithEvents lblC33 As System.Windows.Forms.Label
    Friend WithEvents panC705 As System.Windows.Forms.Panel
    Friend WithEvents LabelMSG As System.Windows.Forms.Label
    Friend WithEvents linkC45 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtC69 As System.Windows.Forms.TextBox


End Class
