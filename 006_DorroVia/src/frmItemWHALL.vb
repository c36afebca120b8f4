' Partial form declaration that holds fixed column indexes for two item grids, one per page, so
' grid cells can be addressed by name instead of by number.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmItemWHALL
    Inherits System.Windows.Forms.Form

    'Framework 設計工具必要項
    'Required by the Framework Designer
    Private components As System.ComponentModel.IContainer

    Dim mycnStr As String

    '======/20150201 第一頁/=====
    '商品GRID內
    Const G2ColA01 As Integer = 0
    ''' <summary>
    ''' Column order differs from declaration order: the first-page grid runs A01, E01, A03,
    ''' A03Name, A02, A02Name, then C01Amt through C04Name at 6 to 11.
    ''' </summary>
    Const G2ColA02 As Integer = 4
    Const G2ColA02Name As Integer = 5
    Const G2ColE01 As Integer = 1   'E90 = 1 各零售店 SALE-FORCE、E02 = 2 各零售店電子商務收(H730)
    Const G2ColA03 As Integer = 2
    Const G2ColA03Name As Integer = 3
    Const G2ColC01Amt As Integer = 6
    Const G2ColC01 As Integer = 7
    '新增(收貨店別、收貨地址、收件人、收件人電話)2011/05/16
    Const G2ColC02 As Integer = 8
    Const G2ColC03 As Integer = 9
    Const G2ColC04 As Integer = 10
    Const G2ColC04Name As Integer = 11

    '======/20150201 - 第二頁/=====
    '商品GRID內
    Const ColImage As Integer = 0
    ''' <summary>
    ''' Indexes run from 0 to 7 without gaps, so this grid needs at least eight columns.
    ''' </summary>
    Const XColC01 As Integer = 1
    Const ColC01Name As Integer = 2
    Const ColAmt As Integer = 3
    Const ColQty As Integer = 4
    Const ColU As Integer = 5
    Const Col訂單量 As Integer = 6
    Const Col採購量 As Integer = 7

End Class
