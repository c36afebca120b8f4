' Holds the shared declarations of a Windows Forms form. Control fields are declared Friend
' WithEvents so that Handles clauses can bind event handlers to them. Integer constants give cell
' positions for two grids, and form-level fields hold a string, fonts, a file dialog and
' edit/delete flags. Because the class is Partial, these members join the rest of the form's
' declarations in one class. Any code that reads grid cells by these constants depends on them
' matching the grids' real column order.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDailySale
    Inherits System.Windows.Forms.Form

    'Windows Form 設計工具所需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A WithEvents field is Nothing until a control is assigned. Handles handlers receive events
    ''' only from the object the field currently refers to, so assigning a different control moves
    ''' every handler to it.
    ''' </summary>
    Friend WithEvents TxtC62 As System.Windows.Forms.TextBox
    Friend WithEvents LKC03 As System.Windows.Forms.LinkLabel
    Friend WithEvents LabC36_1 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtC55 As System.Windows.Forms.TextBox
    Friend WithEvents LabC55 As System.Windows.Forms.Label
    Friend WithEvents LabC63 As System.Windows.Forms.Label
    Friend WithEvents txtC63 As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabTpoint As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkTax3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBoxT As System.Windows.Forms.GroupBox
    Friend WithEvents TxtC44 As System.Windows.Forms.TextBox
    Friend WithEvents LabelCCmsg As System.Windows.Forms.Label
    Friend WithEvents panKey As System.Windows.Forms.Panel
    Friend WithEvents btnClosePan As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, and only while it is enabled.
    ''' </summary>
    Friend WithEvents TimerCCARD As System.Windows.Forms.Timer
    Friend WithEvents Linksummons As System.Windows.Forms.LinkLabel
    Friend WithEvents Link_零用金 As System.Windows.Forms.LinkLabel
    Friend WithEvents Link_請款單 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabeldoor As System.Windows.Forms.LinkLabel
    Friend WithEvents Paneldoor As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents btnCloseLN As System.Windows.Forms.Button
    Friend WithEvents LinkLabC35 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabC70 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtC70 As System.Windows.Forms.TextBox
    Friend WithEvents Link_Activity As System.Windows.Forms.LinkLabel

    ''' <summary>
    ''' The field is Nothing until assigned, so any code reading it earlier gets Nothing.
    ''' </summary>
    Dim mycnStr As String
    ''' <summary>
    ''' With no As clause, each constant takes the type Integer from its literal. These four are
    ''' private to the form and run from 0 to 3.
    ''' </summary>
    Const GRA03 = 0
    Const GRA03N = 1
    Const GARC01 = 2
    Const GARC02 = 3

    ' DataGridView1 的欄位設定
    Public Const ColC01 = 1  ' 商品縮寫  ' 商品編號 C01
    Public Const ColC01Name = 2
    Public Const ColC02 = 3  ' 單位
    Public Const ColC03 = 4  ' 數量
    Public Const ColC07 = 5  ' 售價
    Public Const ColC09 = 6  ' 折扣
    Public Const ColC10 = 7  ' 金額
    Public Const ColC15 = 8  ' 銷貨單位
    Public Const ColC15Name = 9  ' 銷貨單位名稱
    Public Const ColC17 = 10  ' 出貨倉庫
    Public Const ColC04 = 11  ' 贈品
    Public Const ColC04Name = 12  ' 贈品
    Public Const ColC18 = 13  ' 批號
    Public Const ColC19 = 14  ' 有效日
    Public Const ColC20 = 15  ' 原進價
    ''' <summary>
    ''' No constant in this group uses 16, so ColC20 (15) and ColC22 (17) are not adjacent.
    ''' Renumbering must keep that gap to match the grid.
    ''' </summary>
    Public Const ColC22 = 17  ' 員工代碼A02
    Public Const ColC23 = 18  ' 員工姓名
    Public Const ColA03 = 19
    Public Const ColFlag = 20
    Public Const ColDefAmt = 21
    Public Const Colkindid = 22
    Public Const ColC43 = 23
    Public Const ColDisType = 24
    Public Const ColDisCode = 25
    Public Const ColDisDelID = 26
    Public Const ColDedPoint = 27

    ' dataGridView2 的欄位設定 ( 流水帳 )
    ''' <summary>
    ''' These indexes run without gaps from 0 to 47. Inserting a column in DataGridView2 shifts
    ''' every later position, so all constants after that point must be renumbered together.
    ''' They are Public, so code outside this form may also index cells with them.
    ''' </summary>
    Public Const ItemColDL = 0
    Public Const ItemColImage = 1
    Public Const ItemColC01 = 2
    Public Const ItemColC01Name = 3
    Public Const ItemColC02 = 4
    Public Const ItemColUnit = 5
    Public Const ItemColC03 = 6
    Public Const ItemColC04 = 7
    Public Const ItemColC06 = 8
    Public Const ItemCol批號 = 9
    Public Const ItemCol有效日 = 10
    Public Const ItemColC07 = 11
    Public Const ItemColC08 = 12
    Public Const ItemColC10 = 13
    Public Const ItemColC05 = 14
    Public Const ItemColC05Name = 15
    Public Const ItemColkindid = 16 '2016/09/29
    Public Const ItemColstaffp = 17
    Public Const ItemColC11 = 18
    Public Const ItemColC12 = 19
    Public Const ItemColC13 = 20
    Public Const ItemColC14 = 21
    Public Const ItemColC15 = 22
    Public Const ItemColC16 = 23
    Public Const ItemColA03 = 24
    Public Const ItemColFlag = 25
    Public Const ItemColC17 = 26
    Public Const ItemColC17List = 27  '2016/09/29
    Public Const ItemColINV = 28  '2016/09/29
    Public Const ItemColOrd = 29  '2016/09/29
    ''' <summary>
    ''' No constant names position 30. ItemColOrd is 29 and this one is 31, so columns from here on
    ''' sit one place beyond a plain count.
    ''' </summary>
    Public Const ItemColDefAmt = 31
    Public Const ItemColC19 = 32
    Public Const ItemColC20 = 33
    Public Const ItemColC21 = 34
    Public Const ItemColC22 = 35
    Public Const ItemColC23 = 36
    Public Const ItemColC24 = 37
    Public Const ItemColC25 = 38
    Public Const ItemColfree = 39
    Public Const ItemColunINV = 40 '2016/09/29
    Public Const ItemColunOrd = 41 '2016/09/29
    Public Const ItemColunPur = 42 '2016/09/29
    ''' <summary>
    ''' Positions 43 to 45 have no constants. ItemColunPur is 42, and this one is 46.
    ''' </summary>
    Public Const ItemColDedPoint = 46
    Public Const ItemColLoca = 47
    ''' <summary>
    ''' This limit is private and explicitly Integer, unlike the Public item column constants. Its
    ''' value is the same number as ItemColunPur, but nothing here ties the two together.
    ''' </summary>
    Const nMaxLine As Integer = 42

#Region "共用變數"

    ''' <summary>
    ''' The field stays Nothing until an OpenFileDialog instance is created and assigned to it.
    ''' </summary>
    Dim ofd As System.Windows.Forms.OpenFileDialog

    Dim mainFont As Font                        ' 中文字形
    Dim mainFont1 As Font                        ' 中文字形
    Dim mainFont2 As Font                        ' 中文字形

    ' 字形集合

    Dim c字形檔陣列 As Byte()                      '自訂字形檔陣列

    ''' <summary>
    ''' This FontFamily is separate from the three Font fields above. It is Nothing until set.
    ''' </summary>
    Dim c輸出字形 As FontFamily     '指定輸出字形的字型

#End Region

#Region "小額現金卡"
#End Region

#Region "產品性質--宣告"
    ' 產品性質- 使用操作記錄
    Dim PribolEdit As Boolean
    ''' <summary>
    ''' A Boolean field starts False, so the delete flag stays off until code sets it.
    ''' </summary>
    Dim PribolDel As Boolean

    '******************
    ' 圖片集
    '******************

#End Region

#Region "多客戶記錄"

#End Region

#Region "貨品自動更正"
#End Region

#Region "第3 TABLE 付款資料"
    '第3 TABLE, 會有付款資料
    '第2 TABLE, 
    '第1 TABLE, 會有出貨單 主索引的 KEY (custom, no)
#End Region

#Region "滑鼠雙按"

#End Region

#Region "error count"

#End Region

#Region "LCD"

#End Region

#Region "turn on/off"

#End Region

#Region "numer"

#End Region

#Region "CC"

#End Region

#Region "month close"

#End Region

End Class
