<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainAC
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdACS = New System.Windows.Forms.Button()
        Me.cmdACSet = New System.Windows.Forms.Button()
        Me.cmdAdvancePay = New System.Windows.Forms.Button()
        Me.cmdAdvanceRec = New System.Windows.Forms.Button()
        Me.cmdBank = New System.Windows.Forms.Button()
        Me.cmdAccBankList = New System.Windows.Forms.Button()
        Me.cmdbillreceivable = New System.Windows.Forms.Button()
        Me.cmdBillspayable = New System.Windows.Forms.Button()
        Me.cmdBalanceSheet = New System.Windows.Forms.Button()
        Me.cmdIncomeStatement = New System.Windows.Forms.Button()
        Me.cmdPostMonyClose = New System.Windows.Forms.Button()
        Me.cmdMainGA = New System.Windows.Forms.Button()
        Me.cmdCashList = New System.Windows.Forms.Button()
        Me.cmdPaymentprn = New System.Windows.Forms.Button()
        Me.cmdPettycashprn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.cmdACS.Location = New System.Drawing.Point(12, 12) : Me.cmdACS.Size = New System.Drawing.Size(110, 24)
        Me.cmdACS.Name = "cmdACS" : Me.cmdACS.Text = "會計科目"
        Me.cmdACSet.Location = New System.Drawing.Point(128, 12) : Me.cmdACSet.Size = New System.Drawing.Size(110, 24)
        Me.cmdACSet.Name = "cmdACSet" : Me.cmdACSet.Text = "帳款提醒設定"
        Me.cmdAdvancePay.Location = New System.Drawing.Point(244, 12) : Me.cmdAdvancePay.Size = New System.Drawing.Size(110, 24)
        Me.cmdAdvancePay.Name = "cmdAdvancePay" : Me.cmdAdvancePay.Text = "預付貨款單"
        Me.cmdAdvanceRec.Location = New System.Drawing.Point(360, 12) : Me.cmdAdvanceRec.Size = New System.Drawing.Size(110, 24)
        Me.cmdAdvanceRec.Name = "cmdAdvanceRec" : Me.cmdAdvanceRec.Text = "預收貨款單"
        Me.cmdBank.Location = New System.Drawing.Point(12, 42) : Me.cmdBank.Size = New System.Drawing.Size(110, 24)
        Me.cmdBank.Name = "cmdBank" : Me.cmdBank.Text = "銀行往來"
        Me.cmdAccBankList.Location = New System.Drawing.Point(128, 42) : Me.cmdAccBankList.Size = New System.Drawing.Size(110, 24)
        Me.cmdAccBankList.Name = "cmdAccBankList" : Me.cmdAccBankList.Text = "銀行往來明細"
        Me.cmdbillreceivable.Location = New System.Drawing.Point(244, 42) : Me.cmdbillreceivable.Size = New System.Drawing.Size(110, 24)
        Me.cmdbillreceivable.Name = "cmdbillreceivable" : Me.cmdbillreceivable.Text = "應收票據明細表"
        Me.cmdBillspayable.Location = New System.Drawing.Point(360, 42) : Me.cmdBillspayable.Size = New System.Drawing.Size(110, 24)
        Me.cmdBillspayable.Name = "cmdBillspayable" : Me.cmdBillspayable.Text = "應付票據明細表"
        Me.cmdBalanceSheet.Location = New System.Drawing.Point(12, 72) : Me.cmdBalanceSheet.Size = New System.Drawing.Size(110, 24)
        Me.cmdBalanceSheet.Name = "cmdBalanceSheet" : Me.cmdBalanceSheet.Text = "資產負債表"
        Me.cmdIncomeStatement.Location = New System.Drawing.Point(128, 72) : Me.cmdIncomeStatement.Size = New System.Drawing.Size(110, 24)
        Me.cmdIncomeStatement.Name = "cmdIncomeStatement" : Me.cmdIncomeStatement.Text = "損益表"
        Me.cmdPostMonyClose.Location = New System.Drawing.Point(244, 72) : Me.cmdPostMonyClose.Size = New System.Drawing.Size(110, 24)
        Me.cmdPostMonyClose.Name = "cmdPostMonyClose" : Me.cmdPostMonyClose.Text = "過帳月結"
        Me.cmdMainGA.Location = New System.Drawing.Point(360, 72) : Me.cmdMainGA.Size = New System.Drawing.Size(110, 24)
        Me.cmdMainGA.Name = "cmdMainGA" : Me.cmdMainGA.Text = "其他收支"
        Me.cmdCashList.Location = New System.Drawing.Point(12, 102) : Me.cmdCashList.Size = New System.Drawing.Size(110, 24)
        Me.cmdCashList.Name = "cmdCashList" : Me.cmdCashList.Text = "已收支總表"
        Me.cmdPaymentprn.Location = New System.Drawing.Point(128, 102) : Me.cmdPaymentprn.Size = New System.Drawing.Size(110, 24)
        Me.cmdPaymentprn.Name = "cmdPaymentprn" : Me.cmdPaymentprn.Text = "其他支出列印"
        Me.cmdPettycashprn.Location = New System.Drawing.Point(244, 102) : Me.cmdPettycashprn.Size = New System.Drawing.Size(110, 24)
        Me.cmdPettycashprn.Name = "cmdPettycashprn" : Me.cmdPettycashprn.Text = "零用金支出列印"
        Me.ClientSize = New System.Drawing.Size(500, 212)
        Me.Controls.Add(Me.cmdACS)
        Me.Controls.Add(Me.cmdACSet)
        Me.Controls.Add(Me.cmdAdvancePay)
        Me.Controls.Add(Me.cmdAdvanceRec)
        Me.Controls.Add(Me.cmdBank)
        Me.Controls.Add(Me.cmdAccBankList)
        Me.Controls.Add(Me.cmdbillreceivable)
        Me.Controls.Add(Me.cmdBillspayable)
        Me.Controls.Add(Me.cmdBalanceSheet)
        Me.Controls.Add(Me.cmdIncomeStatement)
        Me.Controls.Add(Me.cmdPostMonyClose)
        Me.Controls.Add(Me.cmdMainGA)
        Me.Controls.Add(Me.cmdCashList)
        Me.Controls.Add(Me.cmdPaymentprn)
        Me.Controls.Add(Me.cmdPettycashprn)
        Me.Name = "frmMainAC"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "會計帳務"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents cmdACS As System.Windows.Forms.Button
    Friend WithEvents cmdACSet As System.Windows.Forms.Button
    Friend WithEvents cmdAdvancePay As System.Windows.Forms.Button
    Friend WithEvents cmdAdvanceRec As System.Windows.Forms.Button
    Friend WithEvents cmdBank As System.Windows.Forms.Button
    Friend WithEvents cmdAccBankList As System.Windows.Forms.Button
    Friend WithEvents cmdbillreceivable As System.Windows.Forms.Button
    Friend WithEvents cmdBillspayable As System.Windows.Forms.Button
    Friend WithEvents cmdBalanceSheet As System.Windows.Forms.Button
    Friend WithEvents cmdIncomeStatement As System.Windows.Forms.Button
    Friend WithEvents cmdPostMonyClose As System.Windows.Forms.Button
    Friend WithEvents cmdMainGA As System.Windows.Forms.Button
    Friend WithEvents cmdCashList As System.Windows.Forms.Button
    Friend WithEvents cmdPaymentprn As System.Windows.Forms.Button
    Friend WithEvents cmdPettycashprn As System.Windows.Forms.Button
End Class
