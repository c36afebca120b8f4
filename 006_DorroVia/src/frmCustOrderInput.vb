' Declares a Windows form's controls, a few state fields, and two sets of integer column indexes,
' one for order rows and one for item rows. The indexes are plain constants, so each must stay
' unique within its set and match the column order of whatever grid reads it; inserting a column
' means renumbering every constant after it.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCustOrderInput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the class attach to these controls through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents PanLoad As System.Windows.Forms.Panel
    Friend WithEvents LabLoad As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ComboInOrder As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtC89 As System.Windows.Forms.TextBox
    Friend WithEvents ComboItemck As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel

    Private strErr As String
    Private cPrnNum As String

    Const nMaxLine As Integer = 46

#Region "訂單"
    Dim bolNEW As Boolean

    ''' <summary>
    ''' These indexes run without gaps from 1 to 18, and no constant here takes index 0. ColC09 sits
    ''' at 6, which pushes each later constant up by one; for example, ColC10 is 7.
    ''' </summary>
    Private Const ColC01 As Integer = 1
    Private Const ColC01Name As Integer = 2
    Private Const ColC02 As Integer = 3
    Private Const ColC03 As Integer = 4
    ''' <summary>
    ''' Public, unlike its neighbours, so code outside this class can address this column by index.
    ''' </summary>
    Public Const ColC07 As Integer = 5
    Private Const ColC09 As Integer = 6 '2017-04-17 增加顯示集運單號
    Private Const ColC10 As Integer = 7
    Private Const ColC15 As Integer = 8
    Private Const ColC15Name As Integer = 9
    Private Const ColC17 As Integer = 10
    Private Const ColC04 As Integer = 11
    Private Const ColC04Name As Integer = 12
    Private Const ColC18 As Integer = 13
    Private Const ColC19 As Integer = 14
    Private Const ColC20 As Integer = 15
    Private Const ColC21 As Integer = 16
    Private Const ColC22 As Integer = 17
    Private Const ColC23 As Integer = 18


    ''' <summary>
    ''' These indexes run without gaps from 0 to 20. The first two positions go to ItemColDL and
    ''' ItemColImage, and the data columns start at 2. ItemColC03, ItemColC06 and ItemColstaffp are
    ''' Public, so code outside this class can use them.
    ''' </summary>
    Private Const ItemColDL As Integer = 0
    Private Const ItemColImage As Integer = 1

    Private Const ItemColC01 As Integer = 2
    Private Const ItemColC01Name As Integer = 3
    Private Const ItemColC02 As Integer = 4
    Public Const ItemColC03 As Integer = 5
    Private Const ItemColC04 As Integer = 6
    Public Const ItemColC06 As Integer = 7
    Private Const ItemColC07 As Integer = 8
    Private Const ItemColC08 As Integer = 9
    Private Const ItemColC10 As Integer = 10
    Private Const ItemColC05 As Integer = 11
    Private Const ItemColC05Name As Integer = 12
    Private Const ItemColkindid As Integer = 13
    Public Const ItemColstaffp As Integer = 14 '員工代碼
    Private Const ItemColC11 As Integer = 15
    Private Const ItemColC12 As Integer = 16
    Private Const ItemColC13 As Integer = 17
    Private Const ItemColC14 As Integer = 18
    Private Const ItemColC15 As Integer = 19
    Private Const ItemColC16 As Integer = 20

    ' 2016=05-14 修正控制項錯誤



#End Region




End Class
