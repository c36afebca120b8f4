' Declares the controls and form-level state of a Windows Forms quotation-input form, plus fixed
' column-index constants for two grids. The NPOI HSSF imports bring in types for legacy .xls Excel
' workbooks. The error text, print number and bolNEW flag are plain fields shared by every member
' of the partial class.
Imports EZTDLL
Imports EZInvoice
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.SS.UserModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmQuotationInput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds designer-created components so they are disposed along with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the class bind to these controls' events.
    ''' </summary>
    Friend WithEvents TL1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabOption As System.Windows.Forms.LinkLabel
    Friend WithEvents TL2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PanLoad As System.Windows.Forms.Panel
    Friend WithEvents LabLoad As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar

    Dim strErr As String
    Dim cPrnNum As String
    Const nMaxLine As Integer = 46
    '20141202增加(確認對照正確)
    Dim bolNEW As Boolean
    ''' <summary>
    ''' Header-grid indices run consecutively from 1 to 18, and each Name column sits right after
    ''' its code column, as C15 at 8 and C15Name at 9, so inserting a column shifts every later
    ''' index.
    ''' </summary>
    Const ColC01 As Integer = 1
    Const ColC01Name As Integer = 2
    Const ColC02 As Integer = 3
    Const ColC03 As Integer = 4
    ''' <summary>
    ''' Only this header index is Public, so it can be read from other classes.
    ''' </summary>
    Public Const ColC07 As Integer = 5
    Const ColC09 As Integer = 6
    Const ColC10 As Integer = 7
    Const ColC15 As Integer = 8
    Const ColC15Name As Integer = 9
    Const ColC17 As Integer = 10
    Const ColC04 As Integer = 11
    Const ColC04Name As Integer = 12
    Const ColC18 As Integer = 13
    Const ColC19 As Integer = 14
    Const ColC20 As Integer = 15
    Const ColC21 As Integer = 16
    Const ColC22 As Integer = 17
    Const ColC23 As Integer = 18
    '20170528明細維修
    Const ItemColDL As Integer = 0
    Const ItemColImage As Integer = 1
    Const ItemColC01 As Integer = 2
    Const ItemColC01Name As Integer = 3
    Const ItemColC02 As Integer = 4
    Public Const ItemColC03 As Integer = 5
    Const ItemColC04 As Integer = 6
    Public Const ItemColC06 As Integer = 7      '備註
    Const ItemColC07 As Integer = 8
    Const ItemColC08 As Integer = 9
    Const ItemColC10 As Integer = 10
    Const ItemColC05 As Integer = 11
    Const ItemColC05Name As Integer = 12
    Const ItemColkindid As Integer = 13
    Public Const ItemColstaffp As Integer = 14
    Const ItemColC11 As Integer = 15
    Const ItemColC12 As Integer = 16
    Const ItemColC13 As Integer = 17
    Const ItemColC14 As Integer = 18
    Const ItemColC15 As Integer = 19

End Class
