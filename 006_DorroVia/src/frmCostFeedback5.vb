' Declares the fields of a Windows Forms window built around several data grids: the grid controls
' and their typed columns, hex index constants that give each column's position per grid, and
' form-level state such as data tables and flags. The constructor builds the controls through
' InitializeComponent. Dispose releases the component container before handing cleanup to the base
' form.
Imports MessagingToolkit.QRCode.Codec
Imports System.Data.SqlClient
Imports EZTDLL

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCostFeedback5
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The two G5 columns sit at the indexes named by the Co5 constants: the button column at 0 and
    ''' the date column at 1.
    ''' </summary>
    Friend WithEvents DataGridView5 As System.Windows.Forms.DataGridView
    Friend WithEvents G5D As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents G5指定日期 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtCount As System.Windows.Forms.TextBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    ''' <summary>
    ''' The G3 columns follow the Co3 constant order: button at 0, code at 1, name at 2.
    ''' </summary>
    Friend WithEvents G3D As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents G3據點代號 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G3據點名稱 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdInput As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdOutput As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The G1 columns line up one-to-one with the Col constants, from 0 through 5.
    ''' </summary>
    Friend WithEvents G1D As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents G1類別代號 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G1類別名稱 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G1項目代號 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents G1項目名稱 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G1紅藍標 As System.Windows.Forms.DataGridViewComboBoxColumn
    ''' <summary>
    ''' The eighteen G2 columns follow the Co2 constants by position, 0 through &amp;H11 (17). The
    ''' G2最低贈品 column is at &amp;HE (14), which is Co2低價為贈品. The G2數量4 column is at &amp;HF (15),
    ''' which is Co2低價贈品數量. The names differ, so they match only by position.
    ''' </summary>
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
    Friend WithEvents G2數量4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G2紅標數 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G2藍標數 As System.Windows.Forms.DataGridViewTextBoxColumn

    Private PrevResizeX As Long = 0
    Private PrevResizeY As Long = 0

    ''' <summary>
    ''' With As New and several names in one declaration, Visual Basic gives each of the six
    ''' variables its own separate DataTable instance.
    ''' </summary>
    Dim mydt1, mydt2, mydt3, mydt4, mydt5, mydt6 As New DataTable
    Private myDataFlag As Short = 0

    Private mycnStr As String

    ''' <summary>
    ''' It is Public with an empty-string default, so code outside the form can set it before the
    ''' form uses it.
    ''' </summary>
    Public myFromID As String = ""

    ''' <summary>
    ''' Col項目代號 through Col紅藍標 are Short while the first three are Integer. Both widen to Integer
    ''' when used as column indexes, so the mixed types do not change the values.
    ''' </summary>
    Private Const ColDL As Integer = &H0
    Private Const Col類別代號 As Integer = &H1
    Private Const Col類別名稱 As Integer = &H2
    Private Const Col項目代號 As Short = &H3
    Private Const Col項目名稱 As Short = &H4
    Private Const Col紅藍標 As Short = &H5

    Private Const Co3DL As Integer = &H0
    Private Const Co3據點代號 As Integer = &H1
    Private Const Co3據點名稱 As Integer = &H2

    Private Const Co4DL As Integer = &H0
    Private Const Co4顧客身份代號 As Integer = &H1
    Private Const Co4顧客身份名稱 As Integer = &H2

    Private Const Co5DL As Integer = &H0
    Private Const Co5指定日期 As Integer = &H1

    ''' <summary>
    ''' Worked example: &amp;H10 is 16 and &amp;H11 is 17, so the two label-count columns are the
    ''' last two of the eighteen G2 columns.
    ''' </summary>
    Private Const Co2DL As Integer = &H0
    Private Const Co2數量 As Integer = &H1
    Private Const Co2折扣依據 As Integer = &H2
    Private Const Co2折扣類型 As Integer = &H3
    Private Const Co2金額折數 As Integer = &H4
    Private Const Co2贈品一代號 As Integer = &H5
    Private Const Co2贈品一 As Integer = &H6
    Private Const Co2數量1 As Integer = &H7
    Private Const Co2贈品二代號 As Integer = &H8
    Private Const Co2贈品二 As Integer = &H9
    Private Const Co2數量2 As Integer = &HA
    Private Const Co2贈品三代號 As Integer = &HB
    Private Const Co2贈品三 As Integer = &HC
    Private Const Co2數量3 As Integer = &HD
    Private Const Co2低價為贈品 As Integer = &HE
    Private Const Co2低價贈品數量 As Integer = &HF
    Private Const Co2紅標數 As Integer = &H10
    Private Const Co2藍標數 As Integer = &H11

    Private leC01Auto As Boolean = False

    Private myby單號 As String = ""


    Private my_le贈品3 As Boolean = False
    Private my_s數量_金額 As String = "數量"
    Private my商品_分類 As String = ""
    Private my_條件新增 As Boolean = False
    ''' <summary>
    ''' The table is created together with the form, so it is not Nothing before any code fills it.
    ''' </summary>
    Private my_addItem As New DataTable

    ''' <summary>
    ''' InitializeComponent must run first, because the WithEvents controls above stay Nothing until
    ''' it creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the container throws.
        Try
            ' Managed components are released only on an explicit Dispose call (disposing True)
            ' and only when a container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
