' Declares the controls, grid column positions, fonts and drawing points of a Windows Forms form
' marked as designer generated; it holds declarations only, with no methods. The column constants
' fall into two separately numbered families, one under the dg3 marker and one above it, and code
' indexing a grid must use the family that matches that grid. Fields start at their defaults:
' Nothing for reference types, and (0,0) for each PointF.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.CompilerServices.Utils
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Data

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDailySalePOSEZ
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These menu items, like the link label and text boxes below, are declared WithEvents so
    ''' Handles clauses can attach to their events; they stay Nothing until created and assigned.
    ''' </summary>
    Friend WithEvents 位置設定ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 位置教學打單ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 位置教學換位ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 位置教學拆位ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 位置教學併位ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 位置教學保留ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 消費時間限制ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 提醒ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 報表StripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinkLabC70 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtC63 As System.Windows.Forms.TextBox
    Friend WithEvents txtC55 As System.Windows.Forms.TextBox
    Friend WithEvents txtC70 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Friend scope makes this control, like the others, reachable from any code in the same
    ''' assembly, not only from this form.
    ''' </summary>
    Friend WithEvents 店取ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Private string fields, Nothing until assigned; any code that concatenates or passes them
    ''' before then works with Nothing.
    ''' </summary>
    Private title1 As String
    Private mycnStr As String

    Private MeCaption As String
    ''' <summary>
    ''' These four constants have no As clause, so each takes its type from its literal and becomes
    ''' Integer; they run 0 to 3 without gaps.
    ''' </summary>
    Const GRA03 = 0
    Const GRA03N = 1
    Const GARC01 = 2
    Const GARC02 = 3
    ''' <summary>
    ''' Column indices for one grid run 0 to 27 with no gaps or repeats; inserting a column means
    ''' shifting every later value. Each Name column sits right after its code column (ColC01=1,
    ''' ColC01Name=2; ColC15=8, ColC15Name=9; ColC04=11, ColC04Name=12), so code reading a code and
    ''' its name by adjacent positions depends on that pairing.
    ''' </summary>
    Public Const ColDL As Integer = 0
    Public Const ColC01 As Integer = 1
    Public Const ColC01Name As Integer = 2
    Public Const ColC02 As Integer = 3
    Public Const ColC03 As Integer = 4
    Public Const ColC07 As Integer = 5
    Public Const ColC09 As Integer = 6
    Public Const ColC10 As Integer = 7
    Public Const ColC15 As Integer = 8
    Public Const ColC15Name As Integer = 9
    Public Const ColC17 As Integer = 10
    Public Const ColC04 As Integer = 11
    Public Const ColC04Name As Integer = 12
    Public Const ColC18 As Integer = 13
    Public Const ColC19 As Integer = 14
    Public Const ColC20 As Integer = 15
    Public Const ColC21 As Integer = 16
    Public Const ColC22 As Integer = 17
    Public Const ColC23 As Integer = 18
    Public Const ColA03 As Integer = 19
    Public Const ColFlag As Integer = 20
    Public Const ColDefAmt As Integer = 21
    Public Const Colkindid As Integer = 22
    Public Const ColC43 As Integer = 23
    Public Const ColDisType As Integer = 24
    Public Const ColDisCode As Integer = 25
    Public Const ColDisDelID As Integer = 26
    Public Const ColDedPoint As Integer = 27
    '----dg3
    Public Const ItemColDL As Integer = 0
    ''' <summary>
    ''' This family restarts at ItemColDL=0 and runs to ItemColLoca=47 with no gaps, independent of
    ''' the constants above: ItemColC01 is 2 while ColC01 is 1, so mixing the two families reads the
    ''' wrong cell.
    ''' </summary>
    Public Const ItemColImage As Integer = 1
    Public Const ItemColC01 As Integer = 2
    Public Const ItemColC01Name As Integer = 3
    Public Const ItemColC02 As Integer = 4
    Public Const ItemColUnit As Integer = 5
    Public Const ItemColC03 As Integer = 6
    Public Const ItemColC04 As Integer = 7
    Public Const ItemColC06 As Integer = 8
    Public Const ItemCol批號 As Integer = 9
    Public Const ItemCol有效日 As Integer = 10
    Public Const ItemColC07 As Integer = 11
    Public Const ItemColC08 As Integer = 12
    Public Const ItemColC10 As Integer = 13
    Public Const ItemColC05 As Integer = 14
    Public Const ItemColC05Name As Integer = 15
    Public Const ItemColkindid As Integer = 16
    Public Const ItemColstaffp As Integer = 17
    Public Const ItemColC11 As Integer = 18
    Public Const ItemColC12 As Integer = 19
    Public Const ItemColC13 As Integer = 20
    Public Const ItemColC14 As Integer = 21
    Public Const ItemColC15 As Integer = 22
    Public Const ItemColC16 As Integer = 23
    Public Const ItemColA03 As Integer = 24
    Public Const ItemColFlag As Integer = 25
    Public Const ItemColC17 As Integer = 26
    Public Const ItemColC17List As Integer = 27
    Public Const ItemColINV As Integer = 28
    Public Const ItemColOrd As Integer = 29
    Public Const ItemColPur As Integer = 30
    Public Const ItemColDefAmt As Integer = 31
    Public Const ItemColC19 As Integer = 32
    Public Const ItemColC20 As Integer = 33
    Public Const ItemColC21 As Integer = 34
    Public Const ItemColC22 As Integer = 35
    Public Const ItemColC23 As Integer = 36
    Public Const ItemColC24 As Integer = 37
    Public Const ItemColC25 As Integer = 38
    Public Const ItemColC26 As Integer = 39
    Public Const ItemColunINV As Integer = 40
    Public Const ItemColunOrd As Integer = 41
    Public Const ItemColunPur As Integer = 42
    Public Const ItemColDisType As Integer = 43
    Public Const ItemColDisCode As Integer = 44
    Public Const ItemColDisDelID As Integer = 45
    Public Const ItemColDedPoint As Integer = 46
    Public Const ItemColLoca As Integer = 47

    '宣告Label的字形
    Private mainFont As Font
    ''' <summary>
    ''' Font objects stay Nothing until created, and Font implements IDisposable, so whatever
    ''' assigns these also decides when they are released.
    ''' </summary>
    Private mainFont1 As Font
    Private mainFont2 As Font

    '設定自訂、系統字形、字形檔陣列、輸出的字形及暫存資料夾變數
    ''' <summary>
    ''' Declared without a size, so the array stays Nothing until one is assigned.
    ''' </summary>
    Private c字形檔陣列() As Byte
    ''' <summary>
    ''' FontFamily field, Nothing until a family is assigned.
    ''' </summary>
    Private c輸出字形 As FontFamily


#Region "外部顯示器+360浮空顯示器Go.Vb"
#End Region

    ''' <summary>
    ''' Dim at class level declares Private fields; PointF is a value type, so each of these starts
    ''' at (0,0) rather than Nothing, and drawing with one before it is set places output at the
    ''' origin.
    ''' </summary>
    Dim drawPointUP As PointF
    Dim drawPointC39 As PointF
    Dim drawPointPrn1 As PointF
    Dim drawPointPrn2_1 As PointF
    Dim drawPointPrn2_2 As PointF
    Dim drawPointPrn2_3 As PointF
    Dim drawPointPrn3 As PointF
    Dim drawPointPrn4A As PointF
    Dim drawPointPrn4B As PointF

End Class
