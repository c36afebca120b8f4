' Declares a Windows Forms form's designer-created controls, a few working fields, and integer
' column positions for two grids: a header grid whose constants run from 1 to 18, and an item grid
' indexed from 0. Printing uses a fixed page length of 46 lines.
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Printing
Imports MessagingToolkit.QRCode.Codec
Imports EZTDLL.EzComm

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmQuotationEnInput
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TL1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabOption As System.Windows.Forms.LinkLabel
    Friend WithEvents TL2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PanLoad As System.Windows.Forms.Panel
    Friend WithEvents LabLoad As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar

    '跳行設定

    '開啟檔案
    Dim strErr As String

    '取得印表機的型號
    Dim cPrnNum As String

    '標準一頁 46行
    Private Const nMaxLine As Integer = 46


    'Line 明細的 Table
    'Llne 服務品項的TABLE

    'true : Show Mode , False : Input Mode

    '-----------callSetFocus
    'true : Input New Record ,False : isUpdate
    Dim bolNEW As Boolean

    'for Move Last 


    Const ColC01 = 1
    ''' <summary>
    ''' Each "Name" column sits directly after its code column.
    ''' </summary>
    Const ColC01Name = 2
    Const ColC02 = 3
    Const ColC03 = 4
    ''' <summary>
    ''' Public, so code outside this form can address this column by the same index.
    ''' </summary>
    Public Const ColC07 = 5
    Const ColC09 = 6
    Const ColC10 = 7
    Const ColC15 = 8
    Const ColC15Name = 9
    Const ColC17 = 10
    ''' <summary>
    ''' Values follow grid column order, not the numeric suffix, so C04 comes after C17.
    ''' </summary>
    Const ColC04 = 11
    Const ColC04Name = 12
    Const ColC18 = 13
    Const ColC19 = 14
    Const ColC20 = 15
    Const ColC21 = 16
    Const ColC22 = 17
    Const ColC23 = 18


    '商品清單 elp purdon:請購單明細 GridView1
    Const ItemColDL = 0
    ''' <summary>
    ''' The item grid numbers from 0, while the header grid starts at 1.
    ''' </summary>
    Const ItemColImage = 1
    Const ItemColC01 = 2
    Const ItemColC01Name = 3
    Const ItemColC02 = 4
    Public Const ItemColC03 = 5
    Const ItemColC04 = 6
    Public Const ItemColC06 = 7
    Const ItemColC07 = 8
    Const ItemColC08 = 9
    Const ItemColC10 = 10
    '--------新增-------------
    Const ItemColC05 = 11
    Const ItemColC05Name = 12
    Const ItemColkindid = 13
    Public Const ItemColstaffp = 14 '直向合併
    Const ItemColC11 = 15
    Const ItemColC12 = 16
    Const ItemColC13 = 17
    Const ItemColC14 = 18
    Const ItemColC15 = 19
    ''' <summary>
    ''' Jumps from 19 to 26, so item columns 20 to 25 have no constant.
    ''' </summary>
    Public Const ItemColINV = 26 '直向合併



    'Form Variable



End Class
