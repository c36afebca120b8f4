<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainAR
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdAdvanceRec = New System.Windows.Forms.Button()
        Me.cmdARToReverseAll = New System.Windows.Forms.Button()
        Me.cmdARDayList = New System.Windows.Forms.Button()
        Me.cmdARListP2 = New System.Windows.Forms.Button()
        Me.cmdbillreceivableList = New System.Windows.Forms.Button()
        Me.cmdQuotationToOD1 = New System.Windows.Forms.Button()
        Me.cmdQuotationToOD2 = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.cmdAdvanceRec.Location = New System.Drawing.Point(12, 12) : Me.cmdAdvanceRec.Size = New System.Drawing.Size(150, 24)
        Me.cmdAdvanceRec.Name = "cmdAdvanceRec" : Me.cmdAdvanceRec.Text = "預收款"
        Me.Controls.Add(Me.cmdAdvanceRec)
        Me.cmdARToReverseAll.Location = New System.Drawing.Point(168, 12) : Me.cmdARToReverseAll.Size = New System.Drawing.Size(150, 24)
        Me.cmdARToReverseAll.Name = "cmdARToReverseAll" : Me.cmdARToReverseAll.Text = "整批收款沖帳"
        Me.Controls.Add(Me.cmdARToReverseAll)
        Me.cmdARDayList.Location = New System.Drawing.Point(324, 12) : Me.cmdARDayList.Size = New System.Drawing.Size(150, 24)
        Me.cmdARDayList.Name = "cmdARDayList" : Me.cmdARDayList.Text = "應收日報表"
        Me.Controls.Add(Me.cmdARDayList)
        Me.cmdARListP2.Location = New System.Drawing.Point(12, 42) : Me.cmdARListP2.Size = New System.Drawing.Size(150, 24)
        Me.cmdARListP2.Name = "cmdARListP2" : Me.cmdARListP2.Text = "應收帳款明細"
        Me.Controls.Add(Me.cmdARListP2)
        Me.cmdbillreceivableList.Location = New System.Drawing.Point(168, 42) : Me.cmdbillreceivableList.Size = New System.Drawing.Size(150, 24)
        Me.cmdbillreceivableList.Name = "cmdbillreceivableList" : Me.cmdbillreceivableList.Text = "應收票據明細"
        Me.Controls.Add(Me.cmdbillreceivableList)
        Me.cmdQuotationToOD1.Location = New System.Drawing.Point(324, 42) : Me.cmdQuotationToOD1.Size = New System.Drawing.Size(150, 24)
        Me.cmdQuotationToOD1.Name = "cmdQuotationToOD1" : Me.cmdQuotationToOD1.Text = "蝦皮對帳(錢包入帳日)"
        Me.Controls.Add(Me.cmdQuotationToOD1)
        Me.cmdQuotationToOD2.Location = New System.Drawing.Point(12, 72) : Me.cmdQuotationToOD2.Size = New System.Drawing.Size(150, 24)
        Me.cmdQuotationToOD2.Name = "cmdQuotationToOD2" : Me.cmdQuotationToOD2.Text = "蝦皮對帳(訂單日)"
        Me.Controls.Add(Me.cmdQuotationToOD2)
        Me.cmdClose.Location = New System.Drawing.Point(168, 72) : Me.cmdClose.Size = New System.Drawing.Size(150, 24)
        Me.cmdClose.Name = "cmdClose" : Me.cmdClose.Text = "關閉"
        Me.Controls.Add(Me.cmdClose)
        Me.ClientSize = New System.Drawing.Size(480, 200)
        Me.Name = "frmMainAR"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "應收帳款"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents cmdAdvanceRec As System.Windows.Forms.Button
    Friend WithEvents cmdARToReverseAll As System.Windows.Forms.Button
    Friend WithEvents cmdARDayList As System.Windows.Forms.Button
    Friend WithEvents cmdARListP2 As System.Windows.Forms.Button
    Friend WithEvents cmdbillreceivableList As System.Windows.Forms.Button
    Friend WithEvents cmdQuotationToOD1 As System.Windows.Forms.Button
    Friend WithEvents cmdQuotationToOD2 As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
