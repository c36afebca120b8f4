Partial Class frmDailySalePOSEZ
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnEmp As System.Windows.Forms.Button
    Friend WithEvents TxtC26 As System.Windows.Forms.TextBox
    Friend WithEvents LabelC26 As System.Windows.Forms.Label
    Friend WithEvents TxtC36 As System.Windows.Forms.TextBox
    Friend WithEvents LabelC11 As System.Windows.Forms.Label
    Friend WithEvents TxtC11 As System.Windows.Forms.TextBox
    Friend WithEvents LabelC10 As System.Windows.Forms.Label
    Friend WithEvents LabelC15 As System.Windows.Forms.Label
    Friend WithEvents LabelC14 As System.Windows.Forms.Label
    Friend WithEvents TxtC14 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC37 As System.Windows.Forms.TextBox
    Friend WithEvents LabelC37 As System.Windows.Forms.Label
    Friend WithEvents LabelPAY1 As System.Windows.Forms.Label
    Friend WithEvents rbSend As System.Windows.Forms.RadioButton
    Friend WithEvents rbSID As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxPOS4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCardID As System.Windows.Forms.Button
    Friend WithEvents btSN As System.Windows.Forms.Button
    Friend WithEvents CheckBoxPAY1 As System.Windows.Forms.CheckBox
    Friend WithEvents rbStoreAdd As System.Windows.Forms.Button
    Friend WithEvents rbCash As System.Windows.Forms.Button
    Friend WithEvents rbTID As System.Windows.Forms.Button
    Friend WithEvents rbTpay As System.Windows.Forms.Button
    Friend WithEvents rbStore As System.Windows.Forms.Button
    Friend WithEvents rbCard As System.Windows.Forms.Button
    Friend WithEvents rbTax As System.Windows.Forms.Button
    Friend WithEvents rbAR As System.Windows.Forms.Button
    Friend WithEvents rbCid As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents RbS As System.Windows.Forms.RadioButton
    Friend WithEvents RbP As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonCKPS As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Btnpay2 As System.Windows.Forms.Button
    Friend WithEvents 設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 教學ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 原始銷售單據ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label006 As System.Windows.Forms.Label
    Friend WithEvents Label005 As System.Windows.Forms.Label
    Friend WithEvents Label007 As System.Windows.Forms.Label
    Friend WithEvents Label012 As System.Windows.Forms.Label
    Friend WithEvents Label011 As System.Windows.Forms.Label
    Friend WithEvents Label010 As System.Windows.Forms.Label
    Friend WithEvents Label009 As System.Windows.Forms.Label
End Class
