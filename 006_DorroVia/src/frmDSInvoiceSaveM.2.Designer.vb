Partial Class frmDSInvoiceSaveM
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblC06 As System.Windows.Forms.Label
    Friend WithEvents lblC07 As System.Windows.Forms.Label
    Friend WithEvents lbltotal As System.Windows.Forms.Label
    Friend WithEvents btn3IV As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtC09 As System.Windows.Forms.TextBox
    Friend WithEvents LabDayTime As System.Windows.Forms.Label
    Friend WithEvents lbl_B39 As System.Windows.Forms.Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtC310 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ComboC164 As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblstate As System.Windows.Forms.Label
    Friend WithEvents TxtC04L As System.Windows.Forms.LinkLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TxtC19 As System.Windows.Forms.TextBox
    Friend WithEvents LabelC19 As System.Windows.Forms.Label
    Friend WithEvents btnprn As System.Windows.Forms.Button
    Friend WithEvents lblmsg As System.Windows.Forms.Label
    Friend WithEvents CheckBoxprnList As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxMail As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabMail As System.Windows.Forms.LinkLabel
    Friend WithEvents btn3IV_2 As System.Windows.Forms.Button
    Friend WithEvents txtC22 As System.Windows.Forms.TextBox
    Friend WithEvents btn3IV_3 As System.Windows.Forms.Button
End Class
