' Holds the state of a Windows Forms dialog: six DataTables, a set of flags, the resize baseline,
' and the DataGridView column objects. The Col, Co2, Co3, Co4 and Co5 constants are zero-based
' column positions, in the same order as the matching column fields are declared. The constructor
' builds the controls through InitializeComponent, and Dispose releases them.
Imports EzTooL.clsMain
Imports ShopeeSDK.ShopeeAPI
Imports System.Security.Cryptography
Imports JalroTor
Imports SYRALIA
Imports SyvoVio
Imports EZTSlogic.eztslogic

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCostFeedback6
    Inherits System.Windows.Forms.Form

    Private PrevResizeX As Long = 0 '初始control寬度
    Private PrevResizeY As Long = 0 '初始control高度
#Region " Windows Form 設計工具產生的程式碼 "

    Dim mydt1 As New DataTable() '正常資料
    Dim mydt2 As New DataTable() '贈品資料
    Dim mydt3 As New DataTable() '據點條件
    Dim mydt4 As New DataTable() '顧客身份條件
    Dim mydt5 As New DataTable()
    Dim mydt6 As New DataTable()
    Dim myDataFlag As Short = 0 'flag, 1:first time  2:set to nothing
    Dim mycnStr As String 'mod base connection string
    ''' <summary>
    ''' Public and starting as an empty string, so code that creates the form can set it before the
    ''' form uses it.
    ''' </summary>
    Public myFromID As String = "" 'mod submit parameter string

    ''' <summary>
    ''' These count from 0 in the same order as the G1 column fields, so ColDL 0 lines up with G1D
    ''' and Col紅藍標 6 lines up with G1紅藍標. Constants declared without As take the Integer type of
    ''' their literal, while the others are Short.
    ''' </summary>
    Const ColDL = 0
    Const Col類別代號 = 1
    Const Col類別名稱 = 2
    Const Col項目代號 As Short = 3
    Const Col項目名稱 As Short = 4
    Const Col組合數量 As Short = 5
    Const Col紅藍標 As Short = 6

    ''' <summary>
    ''' Each of the Co3, Co4 and Co5 groups starts with its DL column at position 0 and puts its
    ''' data columns after it.
    ''' </summary>
    Const Co3DL = 0
    Const Co3據點代號 = 1
    Const Co3據點名稱 = 2

    Const Co4DL = 0
    Const Co4顧客身份代號 = 1
    Const Co4顧客身份名稱 = 2

    Const Co5DL = 0
    Const Co5指定日期 = 1

    ''' <summary>
    ''' These line up with the 17 G2 column fields in declaration order, so Co2低價為贈品 14 matches
    ''' G2最低贈品, the fifteenth G2 field.
    ''' </summary>
    Const Co2DL = 0
    Const Co2數量 = 1
    Const Co2折扣依據 = 2
    Const Co2折扣類型 = 3
    Const Co2金額折數 = 4
    Const Co2贈品一代號 = 5
    Const Co2贈品一 = 6
    Const Co2數量1 = 7
    Const Co2贈品二代號 = 8
    Const Co2贈品二 = 9
    Const Co2數量2 = 10

    Const Co2贈品三代號 = 11
    Const Co2贈品三 = 12
    Const Co2數量3 = 13
    Const Co2低價為贈品 = 14
    Const Co2紅標數 = 15
    Const Co2藍標數 = 16

    ''' <summary>
    ''' C01 Auto key
    ''' </summary>
    Dim leC01Auto As Boolean = False
    ''' <summary>
    ''' 允許手動輸入贈品3的代號與品名
    ''' </summary>

    Dim my_le贈品3 As Boolean = False   '新增開啟

    ''' <summary>
    ''' Starts as "B" and stays that way until other code in the class assigns it.
    ''' </summary>
    Dim my商品_分類 As String = "B"
    Dim my_條件新增 As Boolean = False
    ''' <summary>
    ''' Created empty at construction, so the field is never Nothing when first read.
    ''' </summary>
    Dim my_addItem As New DataTable()

    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents myRS As System.Windows.Forms.BindingSource
    Friend WithEvents LabC01 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdInput As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdOutput As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The first G1 column is a button column, which matches ColDL being 0.
    ''' </summary>
    Friend WithEvents G1D As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents G1類別代號 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G1類別名稱 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' This is a button column as well, at position 3, which matches Col項目代號.
    ''' </summary>
    Friend WithEvents G1項目代號 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents G1項目名稱 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G1組合數量 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G1紅藍標 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents G2D As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents G2數量 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G2折扣依據 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents G2折扣類型 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents G2金額折數 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G2贈品一代號 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G2贈品一 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G2數量1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G2贈品二代號 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G2贈品二 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G2數量2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G2贈品三代號 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G2贈品三 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G2數量3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G2最低贈品 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents G2紅標數 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G2藍標數 As System.Windows.Forms.DataGridViewTextBoxColumn


    ''' <summary>
    ''' InitializeComponent has to run here before anything touches the WithEvents controls, because
    ''' they are Nothing until it creates them.
    ''' </summary>
    Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form still disposes even if disposing the
        ' components container throws. The check against Nothing skips that container when no
        ' components were ever added to it.
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer



#End Region

End Class
