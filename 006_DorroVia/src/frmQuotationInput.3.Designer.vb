Partial Class frmQuotationInput
    Inherits System.Windows.Forms.Form

    Friend WithEvents Combo5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Combo7 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboC732 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label

    Friend WithEvents Combo4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label53 As System.Windows.Forms.Label

    Friend WithEvents Combo3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label54 As System.Windows.Forms.Label

    Friend WithEvents Combo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label55 As System.Windows.Forms.Label

    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label

    Friend WithEvents lkStyle2 As System.Windows.Forms.LinkLabel
    Friend WithEvents rbStyle2 As System.Windows.Forms.RadioButton
    Friend WithEvents txtC70 As System.Windows.Forms.TextBox
    Friend WithEvents txtC42 As System.Windows.Forms.TextBox
    Friend WithEvents LabelC46 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents TxtC60 As System.Windows.Forms.TextBox
    Friend WithEvents LabC59 As System.Windows.Forms.Label
    Friend WithEvents TxtC77 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtC73 As System.Windows.Forms.TextBox
    Friend WithEvents txtC72 As System.Windows.Forms.TextBox
    Friend WithEvents rbStyle1 As System.Windows.Forms.RadioButton
    Friend WithEvents TxtC56 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC62 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC55 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents TxtIn As System.Windows.Forms.TextBox
    Friend WithEvents lblLate As System.Windows.Forms.Label
    Friend WithEvents txtPS1 As System.Windows.Forms.TextBox
    Friend WithEvents ComboC45 As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents G1D As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ComboC52 As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents G2D As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents G2Image As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents TxtC50 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TxtC51 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC13 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC04Card As System.Windows.Forms.TextBox
    Friend WithEvents TxtC04L1 As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtC03 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtPhoto As System.Windows.Forms.TextBox
    Friend WithEvents TxtC25 As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TxtC04L As System.Windows.Forms.Label
    Friend WithEvents TxtC26 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC24 As System.Windows.Forms.TextBox
    Friend WithEvents TxtA01 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC59 As System.Windows.Forms.TextBox
    Friend WithEvents txtPS As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtC46 As System.Windows.Forms.TextBox
    Friend WithEvents txtC46P As TextBox
    Friend WithEvents Label29 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label19 As Label
End Class
