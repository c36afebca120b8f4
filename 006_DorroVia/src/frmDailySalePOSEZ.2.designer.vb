Partial Class frmDailySalePOSEZ
    Inherits System.Windows.Forms.Form

    Friend WithEvents TxtC05 As System.Windows.Forms.TextBox
    Friend WithEvents Labeltax1 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents Txttax1 As System.Windows.Forms.TextBox
    Friend WithEvents LabelC25 As System.Windows.Forms.Label
    Friend WithEvents TxtC25 As System.Windows.Forms.TextBox
    Friend WithEvents LabelC12 As System.Windows.Forms.Label
    Friend WithEvents TxtMoney As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtC34L As System.Windows.Forms.TextBox
    Friend WithEvents TxtC01 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtA01 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtC34 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents LabelC13 As System.Windows.Forms.Label
    Friend WithEvents TxtC13 As System.Windows.Forms.TextBox
    Friend WithEvents TxtReturn As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TxtC12 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC44 As System.Windows.Forms.TextBox
    Friend WithEvents btnCust As System.Windows.Forms.Button
    Friend WithEvents rbOff As System.Windows.Forms.RadioButton
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents rbPID As System.Windows.Forms.RadioButton
    Friend WithEvents btnPay As System.Windows.Forms.Button
    Friend WithEvents rbPCode As System.Windows.Forms.RadioButton
    Friend WithEvents TxtIn As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxPOS2 As System.Windows.Forms.GroupBox
    Friend WithEvents Labeltax3 As System.Windows.Forms.Label
    Friend WithEvents Txttax3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC45 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC35 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC04 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Txttax2 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents TxtC24 As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TxtC15 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC10 As System.Windows.Forms.TextBox
    Friend WithEvents lblLate As System.Windows.Forms.Label
    Friend WithEvents TxtC04L1 As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtC04L2 As System.Windows.Forms.Label
    Friend WithEvents TxtC04L As System.Windows.Forms.Label
    Friend WithEvents btnChange As System.Windows.Forms.Button
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents GroupBoxPOS3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblItem As System.Windows.Forms.Label

End Class
