' Declares the controls of a Windows Form as WithEvents fields: a text box, a combo box, a check
' box, labels and link labels, a timer, two tool strip buttons and the columns of a data grid. It
' also declares one private string field. Because each control field is WithEvents, a method
' marked Handles on it attaches when the field is assigned and detaches from the old instance when
' the field is reassigned.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItemReceived
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtC34 As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabC34 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLab非廠費用分攤 As System.Windows.Forms.LinkLabel
    Friend WithEvents ComboC06 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC06 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' CheckedChanged is raised when Checked is set from code as well as by a click, so handlers
    ''' run during programmatic loads too.
    ''' </summary>
    Friend WithEvents ckC36 As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabelC36 As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread and only while Enabled is True.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents CprnLabel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdInput1 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Clicks on cells of a button column arrive through the grid's CellContentClick event with the
    ''' column index, not as events of this column object.
    ''' </summary>
    Friend WithEvents G1D As System.Windows.Forms.DataGridViewButtonColumn
    ''' <summary>
    ''' An image cell with a null value shows the grid's default missing-image glyph unless the
    ''' column's null display value is changed.
    ''' </summary>
    Friend WithEvents G1Image As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents C01 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents C01Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C03 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C04 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Unit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C05 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C06 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C07 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C08 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents C09 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Amt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Loca As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocaEdit As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents GS1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GS2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GS3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GS4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents op1 As System.Windows.Forms.DataGridViewTextBoxColumn

    '------客戶/廠商對照資料------

    '------圖片單檔案------

    '多張圖片處理-----------------------------------------

    Dim mycnStr As String


    '採購兌回算計算利用全域變數計算-------

End Class
