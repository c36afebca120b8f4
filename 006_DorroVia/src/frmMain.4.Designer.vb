Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents LinkLabelDPI As System.Windows.Forms.LinkLabel
    Friend WithEvents Timermsg2 As System.Windows.Forms.Timer
    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Timer7 As System.Windows.Forms.Timer
    Friend WithEvents LinkLabelTBB009Q As System.Windows.Forms.LinkLabel
    Friend WithEvents panOut As System.Windows.Forms.Panel
    Friend WithEvents TxtBackDay As System.Windows.Forms.TextBox
    Friend WithEvents LabelEmpLoad As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents ButtonPro7 As System.Windows.Forms.Button
    Friend WithEvents LinkLabelTBB009QEN As System.Windows.Forms.LinkLabel
    Friend WithEvents ButTest1 As System.Windows.Forms.Button
    Friend WithEvents ButTest2 As System.Windows.Forms.Button
    Friend WithEvents LinkLabelSALES As System.Windows.Forms.LinkLabel
    Friend WithEvents Toolcell As System.Windows.Forms.ToolStripButton
    Friend WithEvents BackgroundWorkerMail_bitch As System.ComponentModel.BackgroundWorker
    Friend WithEvents lkTrack As System.Windows.Forms.LinkLabel
    Friend WithEvents BackgroundWorker4 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ButTest3 As System.Windows.Forms.Button
    Friend WithEvents LinkLabelTEST As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel_PAY As System.Windows.Forms.LinkLabel
    Friend WithEvents BackgrWorkprn As System.ComponentModel.BackgroundWorker
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents BackgroundWorkerPur As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker_cn As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker_editdata As System.ComponentModel.BackgroundWorker
    Friend WithEvents ButtonPrn5 As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSP As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripEC As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMOMO As System.Windows.Forms.ToolStripButton
    Friend WithEvents Timer_auto_POS As System.Windows.Forms.Timer
    Friend WithEvents ButTest5 As System.Windows.Forms.Button
    Friend WithEvents LKRemind As System.Windows.Forms.LinkLabel
    Friend WithEvents Timermsg3 As System.Windows.Forms.Timer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button_1111 As System.Windows.Forms.Button
    Friend WithEvents Button_1072 As System.Windows.Forms.Button
    Friend WithEvents Button_1112 As System.Windows.Forms.Button
End Class
