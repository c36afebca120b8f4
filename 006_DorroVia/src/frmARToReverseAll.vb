' Declares one part of a partial Form class: the window's controls as WithEvents fields, nine sets
' of private constants giving zero-based column positions for grid layouts numbered 1 to 9, and
' three private fields. No methods appear here. Because the class is Partial, every other part of
' the same class sees these members and can use them directly. A handler anywhere in the class
' that names one of these fields in a Handles clause receives that control's events.
#Region "序時-三段"
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmARToReverseAll
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' These are WithEvents fields, so assigning a different control to one moves any
    ''' Handles-clause handlers to the new instance, and setting it to Nothing detaches them.
    ''' </summary>
    Friend WithEvents TxtC01R As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtKW As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtC02 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtC03 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DGV1 As System.Windows.Forms.DataGridView
    Friend WithEvents TxtC10 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtC09 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TxtC01 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' G2D is a button column. Clicks on its cells are raised by the owning DataGridView's cell
    ''' events, such as CellContentClick, not by the column object itself.
    ''' </summary>
    Friend WithEvents G2D As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents TxtC12 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtC01R2 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtC01L2 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtKW2 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents DGV6 As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewButtonColumn3 As DataGridViewButtonColumn
    Friend WithEvents LinkLabel5 As LinkLabel
    Friend WithEvents LinkLabel6 As LinkLabel
    Friend WithEvents ComType3 As ComboBox
    Friend WithEvents Label21 As Label
    Friend WithEvents TabPage7 As TabPage
    Friend WithEvents LinkLabel7 As LinkLabel
    Friend WithEvents LinkLabel8 As LinkLabel
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents Lab_其他收入 As Label
    Friend WithEvents ComboC04 As ComboBox
    Friend WithEvents Label27 As Label
    Friend WithEvents TxtC01R4 As TextBox
    Friend WithEvents Button6 As Button
    Friend WithEvents Label28 As Label
    Friend WithEvents TxtC01L4 As TextBox
    Friend WithEvents Label29 As Label
    Friend WithEvents txtKW4 As TextBox
    Friend WithEvents Label30 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents DGV7 As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewButtonColumn4 As DataGridViewButtonColumn
    Friend WithEvents TabPage8 As TabPage
    Friend WithEvents DataGridView8 As DataGridView
    Friend WithEvents DataGridViewButtonColumn5 As DataGridViewButtonColumn
    Friend WithEvents TxtC14 As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents DataGridViewButtonColumn1 As DataGridViewButtonColumn
    Friend WithEvents 退貨單號 As DataGridViewTextBoxColumn
    Friend WithEvents 退貨日期 As DataGridViewTextBoxColumn
    Friend WithEvents 可折抵金額 As DataGridViewTextBoxColumn
    Friend WithEvents 顧客 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewButtonColumn6 As DataGridViewButtonColumn
    Friend WithEvents LinkLabC15 As LinkLabel
    Friend WithEvents TxtC15 As TextBox
    Friend WithEvents LabC15 As Label
    Friend WithEvents TabPage9 As TabPage
    Friend WithEvents DataGridView9 As DataGridView
    Friend WithEvents DataGridViewButtonColumn7 As DataGridViewButtonColumn

  ''' <summary>
  ''' VB gives fields their type defaults, so PrleOK starts False and PrNo starts as Nothing until
  ''' some code assigns them. Any code that reads PrNo must allow for Nothing before the first
  ''' assignment.
  ''' </summary>
  Private PrleOK As Boolean
  Private PrNo As String

#Region "明細(ROW) 設定"
  '1>>請將DataGridView之 [欄位排序] 從模式中設定
  Private Const G1SV = 0      '_序
  Private Const G1A01 = 1         '動作
  Private Const G1C01 = 2         '單號
  Private Const G1C37 = 3         '原幣
  Private Const G1C38 = 4         '台幣
  Private Const G1C04N = 5        '手續條件
  Private Const G1Amt = 6         '原幣(需要沖銷金額)
  Private Const G1InAmt = 7       '台幣(需要沖銷金額)
  Private Const G1C04 = 8         '客戶
  Private Const G1ARWay = 9
  Private Const G1ARWayN = 10
  Private Const G1Wh = 11         '庫別 20130320
  ''' <summary>
  ''' Only this constant is declared As Integer. The others take Integer from their integer
  ''' literals, so all the constants in set 1 share one type.
  ''' </summary>
  Private Const G1orderC01 As Integer = 12 '變更為勾選時才抓出未收齊單號

  ''' <summary>
  ''' Set 2 here and set 8 at 121 give identical positions 0 to 4 with matching meanings, so each of
  ''' their grids has five indexed columns.
  ''' </summary>
  Private Const G2DL = 0      '_序
  Private Const G2A02 = 1     '付款單別
  Private Const G2A02N = 2    '付款單別名稱
  Private Const G2C01 = 3     '付款單號
  Private Const G2C02 = 4     '付款序號

  Private Const G8DL = 0      '_序
  Private Const G8A02 = 1     '付款單別
  Private Const G8A02N = 2    '付款單別名稱
  Private Const G8C01 = 3     '付款單號
  Private Const G8C02 = 4     '付款序號

  ''' <summary>
  ''' Set 3 runs from 0 to 6. G3L is the last position, which gives a seven-column layout.
  ''' </summary>
  Private Const G3DL = 0      '_序
  Private Const G3A01 = 1     '動作
  Private Const G3C01 = 2     '應收單號
  Private Const G3C37 = 3     '原幣應收金額
  Private Const G3C04N = 4     '費用代號名稱
  Private Const G3C04 = 5     '費用代號
  Private Const G3L = 6

  ''' <summary>
  ''' Set 4 puts the name column just before its code column: G4C02N is at 4 and G4C02 is at 5. Sets
  ''' 7 and 9 follow the same name-then-code order at the same two positions.
  ''' </summary>
  Private Const G4SV = 0      ' "_序"
  Private Const G4A01 = 1     '動作
  Private Const G4C01 = 2     ' "銷貨單號"
  Private Const G4Amt = 3     '  "金額"
  Private Const G4C02N = 4   '付款方式名稱
  Private Const G4C02 = 5     '付款方式

  ''' <summary>
  ''' Set 5 runs from 0 to 6, so its grid needs seven columns in this order.
  ''' </summary>
  Private Const G5SV = 0      '_序
  Private Const G5A01 = 1     '動作
  Private Const G5C01 = 2     '銷貨單號
  Private Const G5C10 = 3     '銷貨日期
  Private Const G5C60 = 4     '流水號
  Private Const G5Wh = 5     '庫別
  Private Const G5C65 = 6   '業務員

  ''' <summary>
  ''' Set 6 ends at G6DefAmt = 8, so it needs nine columns. G6ARWay at 5 and G6ARWayN at 6 put the
  ''' code before its name, the reverse of sets 4, 7 and 9.
  ''' </summary>
  Private Const G6SV = 0      '_序
  Private Const G6A01 = 1     '動作
  Private Const G6C01 = 2     '訂單單號
  Private Const G6Amt = 3     '訂單金額
  Private Const G6C04N = 4    '證件類型顯示
  Private Const G6ARWay = 5     '證件類型 = 訂金時
  Private Const G6ARWayN = 6    '收款方式
  Private Const G6C04 = 7     '台北需要輸入統編
  Private Const G6DefAmt = 8    '是否還可訂金抵銷

  ''' <summary>
  ''' Set 7 ends at G7DefAmt = 6, seven columns. It shares the same last-column comment as set 6,
  ''' but the two sets sit at different indices (8 versus 6).
  ''' </summary>
  Private Const G7SV = 0      '_序
  Private Const G7A01 = 1     '動作
  Private Const G7C01 = 2     '單號
  Private Const G7Amt = 3     '金額
  Private Const G7C02N = 4   '收款方式
  Private Const G7C02 = 5     '收款方式
  Private Const G7DefAmt = 6    '是否還可訂金抵銷

  ''' <summary>
  ''' G9defC09 at 6 makes the ninth layout seven columns wide.
  ''' </summary>
  Private Const G9DL = 0      '_序
  Private Const G9A01 = 1     '動作
  Private Const G9C01 = 2     '銷貨單號
  Private Const G9C09 = 3     '銷貨日期
  Private Const G9C02N = 4   '付款方式名稱
  Private Const G9C02 = 5     '付款方式
  Private Const G9defC09 = 6     '原幣未收

#End Region

  ''' <summary>
  ''' mydefTab is an Int16, so any value stored in it must fit between -32768 and 32767. It starts
  ''' at 0 until assigned.
  ''' </summary>
  Private mydefTab As Int16

#Region "明細-訂單"
#End Region

End Class
#End Region
