' Declares part of a repair form: the designer-held container and controls, two sets of grid
' column index constants, a connection string field, and the font fields kept for report output.
' The Col constants describe one grid layout and the ItemCol constants another. Any code that
' reads or writes cells by these numbers depends on them matching the actual column order. The
' imports bring printing, 2D drawing and QR code encoding namespaces into scope for the class.
Imports DorroVia.AppInfo
Imports DorroVia.DBHelper
Imports DorroVia.EInvoiceAppInfo

Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports MessagingToolkit.QRCode
Imports MessagingToolkit.QRCode.Codec

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRepair
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdOKUn As System.Windows.Forms.Button
    Friend WithEvents DataGridViewButtonColumn1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents G3C01 As System.Windows.Forms.DataGridViewButtonColumn

    ''' <summary>
    ''' Column indexes start at 1, so index 0 is not named by any Col constant. Moving or inserting
    ''' a grid column means renumbering every constant after it.
    ''' </summary>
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

    public Const ColC18 As Integer = 13
    public Const ColC19 As Integer = 14
    public Const ColC20 As Integer = 15
    ''' <summary>
    ''' After ColC20 at 15 the numbering jumps to 17, so index 16 has no constant in this set.
    ''' </summary>
    public Const ColC22 as Integer = 17
    public Const ColC23 As Integer = 18
    public Const ColA03 As Integer = 19
    
    ''' <summary>
    ''' ColFlag, ColDefAmt and ColC43 continue the numbering at 20 to 22, so ColC43 is the highest
    ''' index in this set.
    ''' </summary>
    public Const ColFlag As Integer = 20
    public Const ColDefAmt As Integer = 21
    public Const ColC43 As Integer = 22


    ''' <summary>
    ''' Item indexes run without gaps from 0 to 48. Adding a column in the middle shifts every later
    ''' ItemCol value by one.
    ''' </summary>
    Public Const ItemColDL As Integer = 0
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
    public Const ItemColstaffp as Integer = 17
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
    Public Const ItemColPur As Integer = 29
    Public Const ItemColOrd As Integer = 30
    Public Const ItemColDefAmt As Integer = 31
    Public Const ItemColC19 As Integer = 32
    Public Const ItemColC20 As Integer = 33
    Public Const ItemColC21 As Integer = 34
    Public Const ItemColC22 As Integer = 35
    Public Const ItemColC23 As Integer = 36
    Public Const ItemColC24 As Integer = 37
    Public Const ItemColC25 As Integer = 38
    Public Const ItemColC02Old As Integer = 39
    Public Const ItemColfree As Integer = 40
    public Const ItemColunINV As Integer = 41
    public Const ItemColunOrd As Integer = 42
    public Const ItemColunPur As Integer = 43
    Public Const ItemColDisType As Integer = 44
    Public Const ItemColDisCode As Integer = 45
    ''' <summary>
    ''' ItemColDisDelID is the only ItemCol constant with its own comment; the existing note ties it
    ''' to the shipping company.
    ''' </summary>
    Public Const ItemColDisDelID As Integer = 46   '船公司
    Public Const ItemColDedPoint As Integer = 47
    Public Const ItemColLoca As Integer = 48


    ''' <summary>
    ''' Dim at class level makes this field Private to the form, and each form instance holds its
    ''' own string.
    ''' </summary>
    Dim mycnStr As String

    ''' <summary>
    ''' Private constant fixing the line limit at 42 for the class.
    ''' </summary>
    Private Const nMaxLine As Integer = 42
    Private ofd As OpenFileDialog

    ''' <summary>
    ''' Kept as fields rather than locals, so these fonts stay in scope for any method of the form.
    ''' </summary>
    Private mainFont As Font '報表共用字型
    Private mainFont1 As Font
    Private mainFont2 As Font

    ''' <summary>
    ''' Byte array and FontFamily held side by side at class level for output font use.
    ''' </summary>
    Private c字形檔陣列() As Byte
    Private c輸出字形 As FontFamily


End Class
