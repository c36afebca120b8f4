' Holds the designer-side setup for an item-group form: component disposal, the working data
' tables, an edit-mode flag and the fixed column positions of two grids.
Imports EzTooL.Fun_frmAuto

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmItemGroup
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is still disposed even if releasing the
        ' components throws.
        Try
            ' Components are released only on an explicit Dispose call, not from finalization, and
            ' only when a container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項

    Public myFromID As String = "1004"  '表示目前作業位於EZI與EZT哪一個程式
    Dim AA03Name As String = fw("存檔中..........")


    '==========物件設定========================
    Private ofd As OpenFileDialog   '開啟圖檔案用的
    Private PrevResizeX As Int64 = 0    '前一次FORM縮小後比例
    Private PrevResizeY As Int64 = 0
    '用兩個表來放置兩不同步驟所 SELECT 出來的資料
    Private mydt1 As New DataTable
    Private mydt2 As New DataTable
    Private mydt3 As New DataTable


    'myDataFlag   0 表示導覽鈕，1 表示按下了新增鈕，2 表示按下了修改鈕
    Private myDataFlag As Short = 0

    '分錄頁Grid的ROW欄位
    Const G1ColDel As Short = 0
    ''' <summary>
    ''' The first grid's column indexes start at zero with the delete column, so inserting a column
    ''' means shifting every later constant.
    ''' </summary>
    Const G1ColImage As Short = 1
    Const G1ColC01 As Short = 2
    Const G1ColC01Name As Short = 3
    Const G1ColC02 As Short = 4
    Const G1ColC03 As Short = 5
    Const G1ColC04 As Short = 6
    Const G1ColBC09 As Short = 7


    ''' <summary>
    ''' The second grid has no image column, so its C01 to C04 indexes sit one lower than the first
    ''' grid's.
    ''' </summary>
    Const G2ColDel As Short = 0
    Const G2ColC01 As Short = 1
    Const G2ColC01Name As Short = 2
    Const G2ColC02 As Short = 3
    Const G2ColC03 As Short = 4
    Const G2ColC04 As Short = 5
    Const G2ColBC02 As Short = 6

    ''' <summary>
    ''' 作為資料庫連結時所用的連接字串值
    ''' </summary>
    Private mycnStr As String
    Public G_ID As String = ""

    ''' <summary>
    ''' Field initializers above run before this body, so they are already set when
    ''' InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
