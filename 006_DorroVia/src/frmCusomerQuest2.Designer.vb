<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCusomerQuest2
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtC17 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC01 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboC24 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtC02 As System.Windows.Forms.TextBox
    Friend WithEvents myRS As System.Windows.Forms.BindingSource
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtC07 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC08 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtC04L As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TxtC04R As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TxtC20 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtC15 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ComboC42 As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ComboC32 As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtC35R As System.Windows.Forms.TextBox
    Friend WithEvents txtC35L As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtKW As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents TimerMSG As System.Windows.Forms.Timer
    Friend WithEvents LabelMSG As System.Windows.Forms.Label
    Friend WithEvents ckDate As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtD2 As System.Windows.Forms.TextBox
    Friend WithEvents txtD1 As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TxtC33L As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TxtC33R As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents comClass As System.Windows.Forms.ComboBox
    Friend WithEvents lblClassN As System.Windows.Forms.Label
    Friend WithEvents lblKW As System.Windows.Forms.Label
    Friend WithEvents rbA03D As System.Windows.Forms.RadioButton
    Friend WithEvents rbA03B As System.Windows.Forms.RadioButton
    Friend WithEvents rbA03A As System.Windows.Forms.RadioButton
    Friend WithEvents rbA03C As System.Windows.Forms.RadioButton
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ComboC06 As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ComboS01 As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TxtS02 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents TxtA01L As System.Windows.Forms.TextBox
    Friend WithEvents TxtA01R As System.Windows.Forms.TextBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Labelmail_msg As System.Windows.Forms.Label
    Friend WithEvents lblSend2 As System.Windows.Forms.Label
    Friend WithEvents DL As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxSHOT As System.Windows.Forms.ComboBox
    Friend WithEvents ComboDay As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents ComboCard As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtMoney As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtC33AmtR As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TxtC33AmtL As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabWarehouse As System.Windows.Forms.Label
    Friend WithEvents ComboWarehouse As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TBB009_C03 As System.Windows.Forms.TextBox

    Private lReturn As Boolean
    Private aSelFlagRetu(22) As String
    Private mydt As New System.Data.DataTable
    Private intDataFlag As Integer = 0
    Private intDataCount As Integer = 0
    Private prcWhere As String = ""
    Private prcHand As String
    Private cPrnNum As String
    Private P單據起日 As String = ""
    Private P單據迄日 As String = ""
    Private P單據筆數 As Integer = 0
    Private prQty As String
    Private sType As String = "0"
    Private tb1 As New System.Data.DataTable
    Private tb As New System.Data.DataTable
    Private tbc As New System.Data.DataTable
    Public re_dtb As New System.Data.DataTable
    Private tbx As New System.Data.DataTable
    Private EX_A As String = ""
    Private EX_B As String = ""
    Private EX_C As String = ""
    Private EX_D As String = ""
    Private EX_E As String = ""
    Private EX_F As String = ""
    Private EX_G As String = ""
    Private EX_H As String = ""
    Private EX_I As String = ""
    Private EX_J As String = ""
    Private EX_K As String = ""
    Private EX_L As String = ""
    Private EX_M As String = ""
    Private EX_N As String = ""
    Private EX_O As String = ""
    Private EX_P As String = ""
    Private EX_Q As String = ""
    Private EX_R As String = ""
    Private EX_S As String = ""
    Private EX_T As String = ""
    Private EX_U As String = ""
    Private EX_V As String = ""
    Private EX_W As String = ""
    Private EX_X As String = ""
    Private EX_Y As String = ""
    Private EX_Z As String = ""
    Private EX_AA As String = ""
    Private EX_AB As String = ""
    Private EX_AC As String = ""
    Private EX_AD As String = ""
    Private EX_AE As String = ""
    Private EX_AF As String = ""
    Private EX_AG As String = ""
    Private DEX_A As String = ""
    Private DEX_B As String = ""
    Private DEX_C As String = ""
    Private DEX_D As String = ""
    Private DEX_E As String = ""
    Private DEX_F As String = ""
    Private DEX_G As String = ""
    Private DEX_H As String = ""
    Private DEX_I As String = ""
    Private DEX_J As String = ""
    Private DEX_K As String = ""
    Private DEX_L As String = ""
    Private DEX_M As String = ""
    Private DEX_N As String = ""
    Private DEX_O As String = ""
    Private DEX_P As String = ""
    Private DEX_Q As String = ""
    Private DEX_R As String = ""
    Private DEX_S As String = ""
    Private DEX_T As String = ""
    Private DEX_U As String = ""
    Private DEX_V As String = ""
    Private DEX_W As String = ""
    Private DEX_X As String = ""
    Private DEX_Y As String = ""
    Private DEX_Z As String = ""
    Private DEX_AA As String = ""
    Private DEX_AB As String = ""
    Private DEX_AC As String = ""
    Private DEX_AD As String = ""
    Private DEX_AE As String = ""
    Private DEX_AF As String = ""
    Private DEX_AG As String = ""
    Private FEX_A As String = ""
    Private FEX_B As String = ""
    Private FEX_C As String = ""
    Private FEX_D As String = ""
    Private FEX_E As String = ""
    Private FEX_F As String = ""
    Private FEX_G As String = ""
    Private FEX_H As String = ""
    Private FEX_I As String = ""
    Private FEX_J As String = ""
    Private FEX_K As String = ""
    Private FEX_L As String = ""
    Private FEX_M As String = ""
    Private FEX_N As String = ""
    Private FEX_O As String = ""
    Private FEX_P As String = ""
    Private FEX_Q As String = ""
    Private FEX_R As String = ""
    Private FEX_S As String = ""
    Private FEX_T As String = ""
    Private FEX_U As String = ""
    Private FEX_V As String = ""
    Private FEX_W As String = ""
    Private FEX_X As String = ""
    Private FEX_Y As String = ""
    Private FEX_Z As String = ""
    Private FEX_AA As String = ""
    Private FEX_AB As String = ""
    Private FEX_AC As String = ""
    Private FEX_AD As String = ""
    Private FEX_AE As String = ""
    Private FEX_AF As String = ""
    Private FEX_AG As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
