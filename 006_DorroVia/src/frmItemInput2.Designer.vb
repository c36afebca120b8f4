<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmItemInput2
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TL1 = New System.Windows.Forms.Label()
        Me.lblErr = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblRt = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblCount2 = New System.Windows.Forms.Label()
        Me.List2 = New System.Windows.Forms.ListBox()
        Me.btnAgain = New System.Windows.Forms.Button()
        Me.ComboBoxPRO = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CheckOPEN = New System.Windows.Forms.CheckBox()
        Me.TL2 = New System.Windows.Forms.Label()
        Me.List3 = New System.Windows.Forms.ListBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LinkLabOption = New System.Windows.Forms.LinkLabel()
        Me.Ck1_自訂 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        Me.LinkLabel1.Location = New System.Drawing.Point(12, 9) : Me.LinkLabel1.Size = New System.Drawing.Size(130, 20)
        Me.LinkLabel1.Name = "LinkLabel1" : Me.LinkLabel1.Text = "選擇檔案匯入"
        Me.Ck1_自訂.Location = New System.Drawing.Point(160, 9) : Me.Ck1_自訂.Size = New System.Drawing.Size(70, 20)
        Me.Ck1_自訂.Name = "Ck1_自訂" : Me.Ck1_自訂.Text = "自訂"
        Me.LinkLabOption.Location = New System.Drawing.Point(236, 9) : Me.LinkLabOption.Size = New System.Drawing.Size(89, 20)
        Me.LinkLabOption.Name = "LinkLabOption" : Me.LinkLabOption.Text = "自訂格式"
        Me.Label10.Location = New System.Drawing.Point(340, 9) : Me.Label10.Size = New System.Drawing.Size(440, 20)
        Me.Label10.Name = "Label10" : Me.Label10.Text = "第3列起：A代碼 B名稱 C分類 D單位 E進貨價 F數量 G售價 H條碼 I採購單位 J員工價 K備註"
        Me.Label2.Location = New System.Drawing.Point(16, 30) : Me.Label2.Size = New System.Drawing.Size(81, 19)
        Me.Label2.Name = "Label2" : Me.Label2.Text = "正確筆數"
        Me.lblRt.Location = New System.Drawing.Point(100, 30) : Me.lblRt.Size = New System.Drawing.Size(60, 19)
        Me.lblRt.Name = "lblRt" : Me.lblRt.Text = "0"
        Me.Label4.Location = New System.Drawing.Point(170, 30) : Me.Label4.Size = New System.Drawing.Size(77, 19)
        Me.Label4.Name = "Label4" : Me.Label4.Text = "錯誤筆數"
        Me.lblErr.Location = New System.Drawing.Point(250, 30) : Me.lblErr.Size = New System.Drawing.Size(60, 19)
        Me.lblErr.Name = "lblErr" : Me.lblErr.Text = "0"
        Me.Label7.Location = New System.Drawing.Point(320, 30) : Me.Label7.Size = New System.Drawing.Size(110, 19)
        Me.Label7.Name = "Label7" : Me.Label7.Text = "商品代碼已存在"
        Me.ComboBoxPRO.Location = New System.Drawing.Point(435, 27) : Me.ComboBoxPRO.Size = New System.Drawing.Size(190, 24)
        Me.ComboBoxPRO.Name = "ComboBoxPRO" : Me.ComboBoxPRO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CheckOPEN.Location = New System.Drawing.Point(635, 27) : Me.CheckOPEN.Size = New System.Drawing.Size(130, 24)
        Me.CheckOPEN.Name = "CheckOPEN" : Me.CheckOPEN.Text = "匯入後開啟進貨"
        Me.Label8.Location = New System.Drawing.Point(16, 58) : Me.Label8.Size = New System.Drawing.Size(200, 19)
        Me.Label8.Name = "Label8" : Me.Label8.Text = "錯誤/跳離資料"
        Me.List3.Location = New System.Drawing.Point(16, 80) : Me.List3.Size = New System.Drawing.Size(640, 90)
        Me.List3.Name = "List3"
        Me.btnAgain.Location = New System.Drawing.Point(670, 80) : Me.btnAgain.Size = New System.Drawing.Size(95, 32)
        Me.btnAgain.Name = "btnAgain" : Me.btnAgain.Text = "重新匯入" : Me.btnAgain.Visible = False
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label2, Me.lblRt, Me.Label4, Me.lblErr, Me.Label7, Me.ComboBoxPRO, Me.CheckOPEN, Me.Label8, Me.List3, Me.btnAgain})
        Me.GroupBox1.Location = New System.Drawing.Point(12, 35) : Me.GroupBox1.Size = New System.Drawing.Size(776, 180)
        Me.GroupBox1.Name = "GroupBox1" : Me.GroupBox1.Text = "第一步【匯入檔案】"
        Me.Label5.Location = New System.Drawing.Point(12, 30) : Me.Label5.Size = New System.Drawing.Size(60, 19)
        Me.Label5.Name = "Label5" : Me.Label5.Text = "已處理"
        Me.lblCount2.Location = New System.Drawing.Point(80, 30) : Me.lblCount2.Size = New System.Drawing.Size(80, 19)
        Me.lblCount2.Name = "lblCount2" : Me.lblCount2.Text = "0"
        Me.Label6.Location = New System.Drawing.Point(165, 30) : Me.Label6.Size = New System.Drawing.Size(24, 19)
        Me.Label6.Name = "Label6" : Me.Label6.Text = "筆"
        Me.TL1.Location = New System.Drawing.Point(300, 30) : Me.TL1.Size = New System.Drawing.Size(17, 19)
        Me.TL1.Name = "TL1" : Me.TL1.Text = "0" : Me.TL1.Visible = False
        Me.btnAdd.Location = New System.Drawing.Point(654, 20) : Me.btnAdd.Size = New System.Drawing.Size(114, 40)
        Me.btnAdd.Name = "btnAdd" : Me.btnAdd.Text = "確定匯入" : Me.btnAdd.Visible = False
        Me.List2.Location = New System.Drawing.Point(6, 67) : Me.List2.Size = New System.Drawing.Size(761, 164)
        Me.List2.Name = "List2"
        Me.GroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label5, Me.lblCount2, Me.Label6, Me.TL1, Me.btnAdd, Me.List2})
        Me.GroupBox2.Location = New System.Drawing.Point(12, 220) : Me.GroupBox2.Size = New System.Drawing.Size(776, 240)
        Me.GroupBox2.Name = "GroupBox2" : Me.GroupBox2.Text = "第二步【確定匯入】"
        Me.TL2.Location = New System.Drawing.Point(287, 200) : Me.TL2.Size = New System.Drawing.Size(300, 20)
        Me.TL2.Name = "TL2" : Me.TL2.Visible = False
        Me.ClientSize = New System.Drawing.Size(800, 470)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TL2, Me.LinkLabel1, Me.Ck1_自訂, Me.LinkLabOption, Me.Label10, Me.GroupBox1, Me.GroupBox2})
        Me.Name = "frmItemInput2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "商品匯入"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
